' Runs a shipment sheet screen. Scanned SSCC codes are matched to the articles of a production
' order (OF) and collected as lines under one shipment number. The sheet can be saved and later
' turned into a purchase movement in the Eticadata ERP. A scan or a typed number loads either a
' new shipment (OF found from the SSCC, number generated as OF-n) or a stored one (header, guia
' fields and lines read back), and associarSSCC then adds or refreshes that SSCC's line. State is
' shared through the controls, through cabSaved (the header row already exists) and through
' btnGuardar.Enabled, which serves as the unsaved-changes flag checked before new, close and guia
' creation. Saving writes header and lines in one SQL transaction, and the ERP guia can be created
' only when nothing is pending, after which its document number is written back to the shipment
' header.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports Eticadata.ERP
Imports BETRACEDLL


Public Class FormExpedicao

    ''' <summary>
    ''' True once the shipment header exists in the database, whether it was loaded, navigated to or
    ''' saved. gravar inserts the header only while this is False, and validarNumExp generates a
    ''' fresh number only while it is False. btnNovo sets it back to False.
    ''' </summary>
    Private cabSaved As Boolean = False

#Region "Load"
    ''' <summary>
    ''' The loaders run in a fixed order. The sheet grid is bound here so associarSSCC has a
    ''' DataTable to add rows to, and the document-type combo gets its default first entry.
    ''' </summary>
    Private Sub FormExpedicao_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Popula combo Confeção
        carregarConfecoes()
        carregarTabelaFolhaExpedicao()
        ' Any date is accepted, so a saved shipment shows the date it was stored with.
        dtmDataExpedicao.MinDate = DateTimePicker.MinimumDateTime

        'Carrega os tipos de documentos e compras que podem ser utilizados
        'Esta combo popula os dados utilizados para guardar a informação do documento da guia
        carregarTiposDocumentos()
        carregarMeiosExpedicao()
    End Sub
#End Region


#Region "Métodos"

    ''' <summary>
    ''' Binds the shipping-means lookup to rows from getMeiosExpedicao, showing col_descricao and
    ''' storing col_codigo. That stored code is the value CriaGuiaExpedicaoERP and
    ''' atualizarExpedicao pass on.
    ''' </summary>
    Private Sub carregarMeiosExpedicao()
        glueMeioExpedicao.Properties.DataSource = Class_RstExpedicao.getMeiosExpedicao()
        glueMeioExpedicao.Properties.DisplayMember = "col_descricao"
        glueMeioExpedicao.Properties.ValueMember = "col_codigo"

        '//Cria as colunas da grid dos meios de exp
        glueMeioExpedicao.Properties.PopulateViewColumns()

        ' PopulateViewColumns must run first so these named columns exist. If one is missing, the
        ' caption after it is skipped and the form still loads.
        Try
            gluevMeioExpedicao.Columns("col_codigo").Caption = "Código"
            gluevMeioExpedicao.Columns("col_descricao").Caption = "Descrição"
        Catch ex As Exception

        End Try


        '//Ajusta o tamanho das colunas
        gluevMeioExpedicao.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Binds the document-type lookup by col_abreviatura, which is the code later passed to
    ''' MovCompras.GetNew as the ERP document type.
    ''' </summary>
    Private Sub carregarTiposDocumentos()
        glueTipoDoc.Properties.DataSource = Class_RstExpedicao.getTipoDocGuia
        glueTipoDoc.Properties.DisplayMember = "col_descricao"
        glueTipoDoc.Properties.ValueMember = "col_abreviatura"

        '//Cria as colunas da grid dos tipos de doc
        glueTipoDoc.Properties.PopulateViewColumns()

        Try
            ' col_doc_saft stays in the popup view although hidden, because CriaGuiaExpedicaoERP
            ' reads it from the focused popup row to set SaftDocNO.
            gluevTipoDoc.Columns("col_abreviatura").Visible = False
            gluevTipoDoc.Columns("col_descricao").Caption = "Descrição"
            gluevTipoDoc.Columns("col_doc_saft").Visible = False
            ' Preselects the first row's key so a document type is chosen by default. limparGuia
            ' repeats the same step after clearing.
            glueTipoDoc.EditValue = glueTipoDoc.Properties.GetKeyValue(0)

        Catch ex As Exception

        End Try


        '//Ajusta o tamanho das colunas
        gluevTipoDoc.BestFitColumns()
    End Sub


    ''' <summary>
    ''' Calling getView with an empty shipment number rebinds the sheet for a new shipment. The
    ''' DataTable behind it is what associarSSCC adds rows to and what gravar reads back through the
    ''' grid.
    ''' </summary>
    Private Sub carregarTabelaFolhaExpedicao()
        gcFolhaExpedicao.DataSource = Class_RstExpedicao.linha.getView("")

        'Carrega as colunas
        Try
            gc_gvFolhaExpedicao.Columns("col_sscc").Caption = "SSCC"
            gc_gvFolhaExpedicao.Columns("col_cod_artigo").Caption = "Cód. Artigo"
            gc_gvFolhaExpedicao.Columns("col_cod_jogador").Caption = "Cód. Jogador"
            gc_gvFolhaExpedicao.Columns("col_nome_jogador").Caption = "Nome Jogador"
            gc_gvFolhaExpedicao.Columns("col_tamanho").Caption = "Tamanho"
            gc_gvFolhaExpedicao.Columns("col_qtd").Caption = "Quantidade"
            gc_gvFolhaExpedicao.Columns("col_data_expedicao").Caption = "Data Expedição"
            'Formatar a data
            gc_gvFolhaExpedicao.Columns("col_data_expedicao").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            ' The format shows both the date and the time down to seconds, so two scans on the
            ' same day are told apart.
            gc_gvFolhaExpedicao.Columns("col_data_expedicao").DisplayFormat.FormatString = "dd/MM/yyyy HH:mm:ss"
            gc_gvFolhaExpedicao.Columns("col_desc_confecao").Caption = "Confeção"
            ' Code and deleted flag stay as hidden columns because gravar reads them for each row,
            ' and RowStyle colours rows whose col_eliminado is True.
            gc_gvFolhaExpedicao.Columns("col_cod_confecao").Visible = False
            gc_gvFolhaExpedicao.Columns("col_eliminado").Visible = False

        Catch ex As Exception

        End Try

        gc_gvFolhaExpedicao.BestFitColumns()
    End Sub


    ''' <summary>
    ''' Binds the confeção lookup by col_codigo. That code becomes the ERP supplier entity in
    ''' CriaGuiaExpedicaoERP, and gravar reads its col_armazem as the warehouse of every line.
    ''' </summary>
    Private Sub carregarConfecoes()
        glueConfecao.Properties.DataSource = Class_RstConfecao.getView
        glueConfecao.Properties.ValueMember = "col_codigo"
        glueConfecao.Properties.DisplayMember = "col_nome"

        '//Cria as colunas da grid das confeções
        glueConfecao.Properties.PopulateViewColumns()

        Try
            gluevConfecao.Columns("col_nome").Caption = "Nome"
            gluevConfecao.Columns("col_armazem").Caption = "Armazém"
            gluevConfecao.Columns("col_morada1").Visible = False
            gluevConfecao.Columns("col_morada2").Visible = False
            gluevConfecao.Columns("col_localidade").Visible = False
            gluevConfecao.Columns("col_telefone").Visible = False
            gluevConfecao.Columns("col_fax").Visible = False
            gluevConfecao.Columns("col_obs").Visible = False
            gluevConfecao.Columns("col_email").Visible = False
            ' Only Nome and Armazém stay visible in the popup; the hidden columns remain in the
            ' data source for later reads.
            gluevConfecao.Columns("col_codigo").Visible = False

        Catch ex As Exception

        End Try


        '//Ajusta o tamanho das colunas
        gluevConfecao.BestFitColumns()

    End Sub

    ''' <summary>
    ''' btnGuardar.Enabled acts as the unsaved-changes flag. Any answer but Yes (No or Cancel) keeps
    ''' the current sheet untouched.
    ''' </summary>
    Private Sub btnNovo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnNovo.ItemClick
        'Limpa os dados da folha de expedição e inicia uma nova

        If btnGuardar.Enabled = True Then
            If MsgBox("Existem alterações por gravar que vão ser perdidas." & vbCrLf & "Pretende iniciar uma folha de expedição nova?", MsgBoxStyle.YesNoCancel, "BE TRACE") <> MsgBoxResult.Yes Then
                Exit Sub
            Else
                ' When a number was set, emptying it fires txtNumExp_EditValueChanged, which
                ' clears the OF, both grids, confeção, date, cancelled check and SSCC field.
                txtNumExp.EditValue = String.Empty
            End If

        Else
            txtNumExp.EditValue = String.Empty
        End If
        ' The sheet is rebound only after the number is cleared. cabSaved goes False so the next
        ' save generates a number and inserts a new header.
        btnGuardar.Enabled = False
        carregarTabelaFolhaExpedicao()
        cabSaved = False

        'Apaga os dados já presentes na informação da guia da expedição
        limparGuia()
    End Sub


    ''' <summary>
    ''' The two assignments to glueTipoDoc clear it and then reselect the first document type, so a
    ''' cleared guia still has a default type.
    ''' </summary>
    Private Sub limparGuia()
        txtMatricula.EditValue = String.Empty
        glueMeioExpedicao.EditValue = String.Empty
        glueTipoDoc.EditValue = String.Empty
        glueTipoDoc.EditValue = glueTipoDoc.Properties.GetKeyValue(0)
        txtNumeroDoc.EditValue = String.Empty
    End Sub

    ''' <summary>
    ''' Changing the OF reloads its articles, which associarSSCC searches for the scanned SSCC. A
    ''' number is generated only when none is set, so a stored shipment keeps its own number,
    ''' because every loader sets the number before the OF. Example: OF 1234 with no open shipment
    ''' gets a number such as 1234-1 from gerarCodigoExpedicao.
    ''' </summary>
    Private Sub txtNumOf_EditValueChanged(sender As Object, e As EventArgs) Handles txtNumOf.EditValueChanged
        carregarModelosPorArtigo()
        If String.IsNullOrWhiteSpace(txtNumExp.EditValue) = True And String.IsNullOrWhiteSpace(txtNumOf.EditValue) = False Then
            gerarCodigoExpedicao()
        End If
        btnAssociar.Enabled = True
    End Sub

    ''' <summary>
    ''' Ler SSCC
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtSSCC_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSSCC.KeyDown
        ' On Enter, the scanned SSCC is sorted into one of three cases. A foreign prefix is
        ' refused. An SSCC already stored in a shipment loads that shipment, after confirmation if
        ' another one is open. Otherwise the SSCC starts or extends a new shipment. Every accepted
        ' path ends in associarSSCC, which adds or refreshes the sheet line.
        Dim strNumeroDoc As String

        ' VB's Or evaluates both sides. Any key other than Enter, or an empty field, leaves
        ' without any change.
        If e.KeyCode <> Keys.Return Or String.IsNullOrWhiteSpace(txtSSCC.EditValue) = True Then
            Exit Sub
        End If

        'SSCC ja associado com guia nao pode mais ser adicionado a folha
        strNumeroDoc = txtNumeroDoc.EditValue
        ' Once an ERP document number is present the shipment takes no more SSCCs, since the ERP
        ' document was built from the lines stored at that time.
        If Not String.IsNullOrWhiteSpace(strNumeroDoc) Then
            MsgBox("Impossível adicionar mais SSCC's à expedição em causa." & vbCrLf & "Documento Guia de Transporte já foi criado para o EticaData.")
            Exit Sub
        End If


        'Colocar o foco na grid dos artigos de uma OF
        gcArtigosOf.Focus()

        ' The grid focus just above takes focus away from txtSSCC. Each later txtSSCC.Focus()
        ' therefore raises GotFocus, which empties the field for the next scan, and the current
        ' value stays readable until then.
        Dim blnNovaExp As Boolean = False
        Dim blnNumExpVazio As Boolean = False

        ' An empty sheet, or a confirmed switch to another shipment, decides whether a saved
        ' shipment may be loaded from the scanned SSCC.
        If gc_gvFolhaExpedicao.RowCount = 0 Then
            blnNumExpVazio = True
        End If
        'Tentar buscar numero de expedicao do EAN inserido
        Dim strEAN128 As String = Strings.Right(txtSSCC.EditValue, 18)

        ' Only the last 18 characters are kept, which is the length of an SSCC, so anything the
        ' reader puts in front is dropped. A shorter input is kept whole.
        txtSSCC.EditValue = strEAN128

        Dim strIndicador As String = Strings.Left(txtSSCC.EditValue, 8)
        ' The first 8 characters must equal "3" followed by the two codes configured in
        ' Class_RstGlobais. Anything else gets the foreign-SSCC message.
        Dim strIndicadorNumerico As String = "3" & Class_RstGlobais.CodPaisEAN & Class_RstGlobais.CodRegCodipor
        If Not strIndicador = strIndicadorNumerico Then
            MsgBox("Está a tentar utilizar um SSCC estrangeiro ao Be Trace." & vbCrLf & "Por favor tente introduzir um SSCC válido.", MsgBoxStyle.OkOnly, "BE TRACE")
            gcArtigosOf.Focus()
            ' Focusing the grid and then txtSSCC raises GotFocus on the field, which clears the
            ' refused code.
            txtSSCC.Focus()
            Exit Sub
        Else

            Dim strNumExpedicao As String
            Try


                ' getNumExp gives the shipment that already holds this SSCC. An empty result is
                ' treated as none.
                strNumExpedicao = Class_RstExpedicao.getNumExp(txtSSCC.EditValue)

                If Not String.IsNullOrWhiteSpace(strNumExpedicao) Then
                    ' Another shipment number is already open. Switching loads the stored shipment
                    ' and drops unsaved lines, so the user must confirm, and refusing leaves
                    ' without associating.
                    If Not String.IsNullOrWhiteSpace(txtNumExp.EditValue) Then
                        If MsgBox("Está prestes a carregar uma nova expedição qualquer alteração não guardada vai ser perdida." & vbCrLf & "SSCC já existe numa expedição." & vbCrLf & "Continuar?", MsgBoxStyle.YesNo, "BE TRACE") = MsgBoxResult.Yes Then
                            'Carrega na informação da expedicao essa mesma expedição
                            txtNumExp.EditValue = strNumExpedicao
                            blnNumExpVazio = True
                        Else
                            txtSSCC.Focus()
                            Exit Sub
                        End If

                    Else
                        ' With no number open, the stored shipment's number is taken as is.
                        ' Whether its data is loaded still depends on the sheet being empty.
                        txtNumExp.EditValue = strNumExpedicao
                    End If

                End If
                ' An empty result means the SSCC is in no shipment yet. If getNumExp throws,
                ' blnNovaExp stays False, so an empty sheet takes the load branch below with
                ' whatever number txtNumExp holds.
                If String.IsNullOrWhiteSpace(strNumExpedicao) Then
                    blnNovaExp = True
                End If
            Catch ex As Exception
                'Erro ao ler expedição

            End Try

            'Preenchimento da informação da expedição na Label p/  nova expedição
            If blnNovaExp Then
                ' For a new shipment on an empty sheet, the OF is found from the SSCC. Setting
                ' txtNumOf loads its articles and, if no number is open, generates one.
                If (blnNumExpVazio) Then
                    'Busca ofs com artigos expedidos previamente
                    Try
                        txtNumOf.EditValue = Class_RstFolhaProducao.getOFbySSCC(txtSSCC.EditValue)
                    Catch ex As Exception
                        'Erro ao carregar ofs com artigos expedidos
                    End Try
                End If

            ElseIf blnNumExpVazio Then
                'Carrega info de uma expedição já previamente gravada para as fases seguintes
                Try
                    ' Each part of a stored shipment is loaded in its own Try, so one failed
                    ' lookup does not stop the rest. The OF comes first so its articles grid is
                    ' ready for associarSSCC.
                    txtNumOf.EditValue = Class_RstFolhaProducao.getOFbySSCC(txtSSCC.EditValue)
                    carregarGuia()
                Catch ex As Exception
                    'Erro  ao carregar of de uma exped a seguir ao carregamento do SSCC
                End Try

                Try
                    glueConfecao.EditValue = Class_RstConfecao.getCodConfecao(txtNumExp.EditValue)
                Catch ex As Exception
                    'Erro ao ao carregar codigo de  confecção a partir de uma exped
                End Try

                Try
                    ' A date that cannot be read falls back to the current time.
                    dtmDataExpedicao.Value = Class_RstExpedicao.getDataExpedicao(txtNumExp.EditValue)
                Catch ex As Exception
                    dtmDataExpedicao.Value = DateTime.Now

                End Try

                Try
                    chkAnulado.Checked = Class_RstExpedicao.getAnulado(txtNumExp.EditValue)
                Catch ex As Exception
                    'Erro ao ao carregar se a exped esta anulada nas folhas
                End Try

                Try
                    ' The stored lines replace the sheet. If the scanned SSCC is among them,
                    ' associarSSCC then refreshes that line instead of adding a duplicate.
                    gcFolhaExpedicao.DataSource = Class_RstExpedicao.linha.getView(txtNumExp.EditValue)
                Catch ex As Exception
                    'Erro a obter linhas a partir da fct de view
                End Try
            End If

            'Associar a informação do SSCC lido ao numero da expedição lido em cima
            associarSSCC()

        End If
    End Sub


    ''' <summary>
    ''' Loads a shipment by typed number. The OF is the existence test, because an unknown number
    ''' yields an empty OF.
    ''' </summary>
    Private Sub txtNumExp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNumExp.KeyDown
        'Esta label lança a informação já presente de forma a ser possível alterar

        If e.KeyCode <> Keys.Return Or String.IsNullOrWhiteSpace(txtNumExp.EditValue) = True Then
            Exit Sub
        End If
        Try
            ' Setting the OF fires txtNumOf_EditValueChanged, which loads its articles. No number
            ' is generated because txtNumExp is already filled.
            txtNumOf.EditValue = Class_RstFolhaProducao.getNumOf(txtNumExp.EditValue)
            glueConfecao.EditValue = Class_RstConfecao.getCodConfecao(txtNumExp.EditValue)
        Catch ex As Exception

        End Try

        ' For an unknown number the field is emptied, and txtNumExp_EditValueChanged then unbinds
        ' the grids and resets the form.
        If String.IsNullOrWhiteSpace(txtNumOf.EditValue) Then
            MsgBox("Não existe nenhuma expedição com este número." & vbCrLf & "Por favor insira um número válido.", MsgBoxStyle.Exclamation, "BE TRACE")
            txtNumExp.EditValue = String.Empty
            For i = 0 To gc_gvFolhaExpedicao.RowCount - 1
                gc_gvFolhaExpedicao.DeleteRow(i)
            Next
            Exit Sub
        End If

        Try
            dtmDataExpedicao.Value = Class_RstExpedicao.getDataExpedicao(txtNumExp.EditValue)
        Catch ex As Exception
            dtmDataExpedicao.Value = DateTime.Now
        End Try

        Try
            chkAnulado.Checked = Class_RstExpedicao.getAnulado(txtNumExp.EditValue)
        Catch ex As Exception
            chkAnulado.Checked = False
        End Try

        Try
            gcFolhaExpedicao.DataSource = Class_RstExpedicao.linha.getView(txtNumExp.EditValue)
        Catch ex As Exception

        End Try
        'Não foi efectuado nenhum acerto na momento portanto nao é necessaria a gravação
        btnGuardar.Enabled = False
        ' A loaded shipment already has its header row, so a later save writes lines only and
        ' keeps this number.
        cabSaved = True

    End Sub

    ''' <summary>
    ''' Gera o código de uma nova expedição
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub gerarCodigoExpedicao()
        'Composta por [numOf]-[numIncremental]
        Dim strOf As String = txtNumOf.EditValue
        ' The new code is the counter from getNumeroCodigo for this OF plus one. Example: OF
        ' "1234" with counter 2 gives "1234-3", and counter 0 gives "1234-1".
        Dim intNumCodigo As Integer = Class_RstExpedicao.getNumeroCodigo(strOf)
        Dim strCodigoExp As String

        'Incrementar o codigo devolvido
        intNumCodigo = intNumCodigo + 1

        strCodigoExp = strOf & "-" & intNumCodigo

        ' A non-empty value here leaves the form as it is, because txtNumExp_EditValueChanged acts
        ' only on an empty number.
        txtNumExp.EditValue = strCodigoExp
    End Sub

    ''' <summary>
    ''' Loads the articles of the OF in txtNumOf. The hidden col_sscc is what associarSSCC matches
    ''' the scan against, and col_cod_jogador is copied into the sheet line.
    ''' </summary>
    Private Sub carregarModelosPorArtigo()
        Dim strOF As String = String.Empty

        strOF = txtNumOf.EditValue

        gcArtigosOf.DataSource = Class_RstArtigo.getArtigosExpedicao(strOF)

        '//Nomeia as colunas da grid
        gc_gvArtigosOf.Columns("col_cod_modelo").Caption = "Cód. Modelo"
        gc_gvArtigosOf.Columns("col_desc_modelo").Caption = "Modelo"
        gc_gvArtigosOf.Columns("col_tamanho").Caption = "Tamanho"
        gc_gvArtigosOf.Columns("col_nome_jogador").Caption = "Nome Jogador"
        gc_gvArtigosOf.Columns("col_qtd").Caption = "Qtd."
        gc_gvArtigosOf.Columns("col_num_jogador").Caption = "Núm. Jogador"
        gc_gvArtigosOf.Columns("col_cod_artigo").Caption = "Cód. Artigo"
        gc_gvArtigosOf.Columns("col_numOf").Visible = False
        gc_gvArtigosOf.Columns("col_sscc").Visible = False
        gc_gvArtigosOf.Columns("col_cod_jogador").Visible = False

        gc_gvArtigosOf.BestFitColumns()

        'Inicia o merge dos modelos
        gc_gvArtigosOf.Columns("col_cod_modelo").OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.True
        ' Model code and description are the only columns allowed to merge equal adjacent cells.
        ' Size, player name and quantity are kept out of merging.
        gc_gvArtigosOf.Columns("col_desc_modelo").OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.True
        gc_gvArtigosOf.Columns("col_tamanho").OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False
        gc_gvArtigosOf.Columns("col_nome_jogador").OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False
        gc_gvArtigosOf.Columns("col_qtd").OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.False
        formatarModelosPorArtigo()
    End Sub

    ''' <summary>
    ''' Passes the current control values and the shipment number to getViewGuia, then writes the
    ''' four locals back to the controls. Whatever that call leaves in them becomes the displayed
    ''' registration, shipping means, document type and document number. A non-empty document number
    ''' then blocks further scans and a second guia.
    ''' </summary>
    Private Sub carregarGuia()
        'Ir buscar os campos da guia previamente inseridos numa expedição já criada
        Dim strExpedicao As String
        Dim strMatricula As String
        Dim strMeio As String
        Dim strTipoDoc As String
        Dim strNumeroDoc As String

        strExpedicao = txtNumExp.EditValue
        strMatricula = txtMatricula.EditValue
        strMeio = glueMeioExpedicao.EditValue
        strTipoDoc = glueTipoDoc.EditValue
        strNumeroDoc = txtNumeroDoc.EditValue
        Class_RstExpedicao.getViewGuia(strMatricula, strMeio, strTipoDoc, strNumeroDoc, strExpedicao)

        txtNumeroDoc.EditValue = strNumeroDoc
        glueTipoDoc.EditValue = strTipoDoc
        glueMeioExpedicao.EditValue = strMeio
        txtMatricula.EditValue = strMatricula

    End Sub

    Public Sub formatarModelosPorArtigo()
    End Sub
#End Region

    Private Sub btnFechar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnFechar.ItemClick
        Me.Close()
    End Sub


    ''' <summary>
    ''' Runs the same association as a scan, using the SSCC still in the field.
    ''' </summary>
    Private Sub btnAssociar_Click(sender As Object, e As EventArgs) Handles btnAssociar.Click
        associarSSCC()
    End Sub


    ''' <summary>
    ''' Builds or refreshes the sheet line for the SSCC in txtSSCC. Article data comes from the OF
    ''' articles grid, while date and confeção come from the header controls, so each line carries
    ''' the header values current at association time.
    ''' </summary>
    Private Sub associarSSCC()
        'Inserir linha com informação do sscc associado com o artigo
        Dim strSSCC As String = txtSSCC.EditValue
        Dim strCodArtigo As String = String.Empty
        Dim strCodJogador As String = String.Empty
        Dim strNomeJogador As String = String.Empty
        ' Size starts as the text "0" and quantity as 0. A new line gets these values when the
        ' SSCC is not among the OF articles.
        Dim strTamanho As String = 0
        Dim qtd As Double = 0

        Dim dataExp As Date = dtmDataExpedicao.Value
        Dim strCodConfecao As String = glueConfecao.EditValue
        Dim strNomeConfecao As String = glueConfecao.Properties.GetDisplayText(strCodConfecao)

        'Percorrer as linhas da grid
        For i = 0 To gc_gvArtigosOf.RowCount - 1
            ' Every article row is checked. If several carry this SSCC, the values of the last one
            ' are used.
            Dim strLinhaSSCC As String = gc_gvArtigosOf.GetRowCellValue(i, "col_sscc")

            If strLinhaSSCC = strSSCC Then
                strCodArtigo = gc_gvArtigosOf.GetRowCellValue(i, "col_cod_artigo")
                strCodJogador = gc_gvArtigosOf.GetRowCellValue(i, "col_cod_jogador")
                strNomeJogador = gc_gvArtigosOf.GetRowCellValue(i, "col_nome_jogador")
                strTamanho = gc_gvArtigosOf.GetRowCellValue(i, "col_tamanho")
                qtd = gc_gvArtigosOf.GetRowCellValue(i, "col_qtd")

            End If

        Next

        'Validar informação para associar na grid
        If validarLinha() Then

            ' This point is reached only after validarLinha passes. On a failed check it has
            ' already shown its message, and the method just refocuses the SSCC field.
            Dim linhaExiste As Boolean = False

            'Adicionar o codigo de artigo à grid
            Dim dt As DataTable = gcFolhaExpedicao.DataSource
            ' After a form reset the grid has no DataSource, so it is rebound to a fresh table
            ' before a new row can be made.
            If dt Is Nothing Then
                carregarTabelaFolhaExpedicao()
                dt = gcFolhaExpedicao.DataSource
            End If
            ' The new row is prepared up front but added only when no existing line has this SSCC.
            Dim linha As DataRow = dt.NewRow

            For i = 0 To gc_gvFolhaExpedicao.RowCount - 1
                Dim idCon As Object = gc_gvFolhaExpedicao.GetRowCellValue(i, "col_sscc")
                ' An SSCC already on the sheet is not duplicated. Its line takes the current date
                ' and confeção, and any deleted mark is undone. AcceptChanges only resets the
                ' DataRow state, while gravar reads cell values from the grid.
                If strSSCC = idCon Then
                    linha = gc_gvFolhaExpedicao.GetDataRow(i)
                    linha.Item("col_data_expedicao") = dataExp
                    linha.Item("col_cod_confecao") = strCodConfecao
                    linha.Item("col_desc_confecao") = strNomeConfecao
                    linha.Item("col_eliminado") = False
                    linha.AcceptChanges()
                    linhaExiste = True
                End If
            Next


            ' A new line copies the article fields found above. Its confeção description is the
            ' lookup's display text for the selected code.
            If (linhaExiste = False) Then
                linha.Item("col_sscc") = strSSCC
                linha.Item("col_cod_artigo") = strCodArtigo
                linha.Item("col_nome_jogador") = strNomeJogador
                linha.Item("col_cod_jogador") = strCodJogador
                linha.Item("col_tamanho") = strTamanho
                linha.Item("col_qtd") = qtd
                linha.Item("col_data_expedicao") = dataExp
                linha.Item("col_cod_confecao") = strCodConfecao
                linha.Item("col_desc_confecao") = strNomeConfecao
                linha.Item("col_eliminado") = False
                dt.Rows.Add(linha)
            End If
        End If

        'calcula melhor tamanho da coluna
        gc_gvFolhaExpedicao.BestFitColumns()
        ' Focusing the SSCC field clears it for the next scan through txtSSCC_GotFocus.
        txtSSCC.Focus()
    End Sub


    ''' <summary>
    ''' The SSCC, confeção and date are checked in that order. The first missing value shows its
    ''' message and returns False, and True is returned only when all are present.
    ''' </summary>
    Private Function validarLinha() As Boolean
        Dim r As Boolean = False

        Dim SSCC As String = txtSSCC.EditValue
        Dim dataExp As Date = dtmDataExpedicao.Value
        Dim strCodConfecao As String = glueConfecao.EditValue


        'bolean SSCC
        If String.IsNullOrWhiteSpace(SSCC) Then
            MsgBox("É necessário inserir um SSCC para associar o SSCC à confeção.", MsgBoxStyle.Exclamation, "BE TRACE")
            Return r
        End If
        'bolean confecao
        If String.IsNullOrWhiteSpace(strCodConfecao) Then
            MsgBox("É necessário selecionar uma confeção para se proceder à expedição.", MsgBoxStyle.Exclamation, "BE TRACE")
            Return r
        End If
        If String.IsNullOrWhiteSpace(dataExp) Then
            MsgBox("É necessário escolhe uma para data que seja efectuada a expedição.", MsgBoxStyle.Exclamation, "BE TRACE")
            Return r
        End If

        r = True

        Return r
    End Function


    ''' <summary>
    ''' The row count controls the form. With no lines, confeção and date can be changed. Once any
    ''' line exists, the guia and save buttons are enabled, which also marks the sheet as changed.
    ''' </summary>
    Private Sub gc_gvFolhaExpedicao_RowCountChanged(sender As Object, e As EventArgs) Handles gc_gvFolhaExpedicao.RowCountChanged
        'Gerir entradas na grid da folha de expedição

        If gc_gvFolhaExpedicao.RowCount = 0 Then
            'Removeu todas as linhas da grid entao desbloqueia edição
            glueConfecao.Enabled = True
            dtmDataExpedicao.Enabled = True
        Else
            btnGuia.Enabled = True
            btnGuardar.Enabled = True

            'Bloqueio edicao da combo da confeção
            Dim blnBloqueio As Boolean = False

            If blnBloqueio Then
                glueConfecao.Enabled = True
                dtmDataExpedicao.Enabled = True
            Else
                ' With lines present, both controls are locked so the header confeção and date
                ' stay equal to the values associarSSCC wrote into each line.
                glueConfecao.Enabled = False
                dtmDataExpedicao.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds a header with the article code and an Eliminar item to the row context menu. Rows
    ''' without an article code get no extra items.
    ''' </summary>
    Private Sub gc_gvFolhaExpedicao_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gc_gvFolhaExpedicao.PopupMenuShowing
        'Obter codArtigo
        Dim strCodArtigo As String = String.Empty


        'verificar se foi clicado em alguma linha
        If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then
            Try
                strCodArtigo = gc_gvFolhaExpedicao.GetRowCellDisplayText(gc_gvFolhaExpedicao.FocusedRowHandle, "col_cod_artigo")
                ' An empty code is turned into an exception so the same Catch handles it and the
                ' menu stays unchanged.
                If strCodArtigo = String.Empty Then Throw New Exception
            Catch ex As Exception
                Exit Sub
            End Try

            Dim strCaption As DevExpress.Utils.Menu.DXMenuHeaderItem = New DevExpress.Utils.Menu.DXMenuHeaderItem
            strCaption.Caption = "[" & strCodArtigo & "] "

            Dim novoMenuApagar As DevExpress.Utils.Menu.DXMenuItem = New DevExpress.Utils.Menu.DXMenuItem("Eliminar", New EventHandler(AddressOf MenuContexto_EliminarLinha))
            ' The row handle is stored in Tag so the handler knows which row to mark, even if
            ' focus changes before the click.
            novoMenuApagar.Tag = gc_gvFolhaExpedicao.FocusedRowHandle
            novoMenuApagar.BeginGroup = True

            DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(strCaption)
            DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(novoMenuApagar)
        End If
    End Sub


    ''' <summary>
    ''' Marks the row as deleted instead of removing it. The row stays, is painted by RowStyle and
    ''' is saved with Eliminado True by gravar. Scanning the same SSCC again clears the mark in
    ''' associarSSCC.
    ''' </summary>
    Private Sub MenuContexto_EliminarLinha(sender As Object, e As EventArgs)

        Dim item As DevExpress.Utils.Menu.DXMenuItem = DirectCast(sender, DevExpress.Utils.Menu.DXMenuItem)
        Dim linha As Integer = item.Tag

        gc_gvFolhaExpedicao.SetRowCellValue(linha, "col_eliminado", True)
        ' Int32.MinValue is the grid's invalid row handle, so no row stays focused after marking.
        gc_gvFolhaExpedicao.FocusedRowHandle = Int32.MinValue

    End Sub

    ''' <summary>
    ''' Rows with col_eliminado True are painted light coral, and HighPriority lets that colour win
    ''' over focused and selected styles. A value that cannot convert to Boolean, such as DBNull,
    ''' throws inside the Try and the row keeps its default look.
    ''' </summary>
    Private Sub gc_gvFolhaExpedicao_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gc_gvFolhaExpedicao.RowStyle

        'Identificar uma linha eliminada


        Try
            If gc_gvFolhaExpedicao.GetRowCellValue(e.RowHandle, "col_eliminado") Then
                e.Appearance.BackColor = Color.LightCoral
                e.HighPriority = True
            Else
                e.Appearance.Reset()
            End If
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Saving has two steps. A new number is generated first when the header is not stored yet, and
    ''' then gravar writes header and lines.
    ''' </summary>
    Private Sub btnGuardar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGuardar.ItemClick
        'Validar se o NumExp já foi gerado
        validarNumExp()

        'Gravar a informação {cab e lin} na tabela de cabecalho e linhas
        gravar()


    End Sub

    ''' <summary>
    ''' For an unsaved header the number is made again from the OF counter at save time, so a number
    ''' shown earlier can change. Example: 1234-3 was shown, but if getNumeroCodigo now returns 3,
    ''' the saved number is 1234-4.
    ''' </summary>
    Private Sub validarNumExp()
        If Not cabSaved Then
            gerarCodigoExpedicao()

        End If
    End Sub

    ''' <summary>
    ''' Writes the header, only when cabSaved is False, and then every sheet line, including deleted
    ''' ones with their flag. Everything uses one connection and one transaction, and a gravar call
    ''' returning False is raised as an exception so all of it is rolled back. On success the save
    ''' button is disabled and cabSaved is set.
    ''' </summary>
    Private Sub gravar()

        'Necessário validar a inserção de linhas a null para tabelas parent {cab}
        Dim sqlCom As SqlCommand
        Dim SqlTRns As SqlTransaction
        Dim sqlCon As SqlConnection

        Dim headerOK As Boolean = False


        Dim numOf As Object
        Dim numEpx As String
        Dim dataEpx As String

        'Carrega as variaveis a gravar 
        Dim cabEpx As New Class_RstExpedicao
        ' One line object is reused for all rows. Each property is reassigned for every row before
        ' its gravar call, so no value carries over from the previous row.
        Dim linEpx As New Class_RstExpedicao.linha

        numOf = txtNumOf.EditValue
        numEpx = txtNumExp.EditValue
        dataEpx = dtmDataExpedicao.Value

        sqlCon = New SqlConnection(Class_RstGlobais.conexao)
        sqlCom = New SqlCommand

        sqlCon.Open()
        sqlCom.Connection = sqlCon
        SqlTRns = sqlCon.BeginTransaction


        '//Gravar cabeçalho 
        Try
            '// Carrega informação a gravar no cabeçalho
            cabEpx.Numero = numEpx
            cabEpx.DataExpedicao = dataEpx
            cabEpx.NumeroOf = numOf
            cabEpx.Eliminado = chkAnulado.Checked

            cabEpx.CodConfecao = glueConfecao.EditValue
            ' The header description comes from the popup's focused row, while the code comes from
            ' EditValue.
            cabEpx.DescConfecao = gluevConfecao.GetRowCellDisplayText(gluevConfecao.FocusedRowHandle, "col_nome")

            ' When the header is already stored, only the lines are written, under the existing
            ' number.
            If Not cabSaved Then
                If Not cabEpx.gravar(sqlCon, SqlTRns) Then
                    Throw New Exception
                End If
            End If

            '//Gravar linha
            For i2 = 0 To gc_gvFolhaExpedicao.RowCount - 1

                linEpx.NumExpedicao = txtNumExp.EditValue

                linEpx.SSCC = gc_gvFolhaExpedicao.GetRowCellValue(i2, "col_sscc")

                ' A DBNull article code is stored as an empty string. The other columns are passed
                ' exactly as the grid returns them.
                linEpx.CodArtigo = If(IsDBNull(gc_gvFolhaExpedicao.GetRowCellValue(i2, "col_cod_artigo")) = True, "", gc_gvFolhaExpedicao.GetRowCellValue(i2, "col_cod_artigo"))

                linEpx.CodJogador = gc_gvFolhaExpedicao.GetRowCellValue(i2, "col_cod_jogador")

                linEpx.NomeJogador = gc_gvFolhaExpedicao.GetRowCellValue(i2, "col_nome_jogador")

                linEpx.Tamanho = gc_gvFolhaExpedicao.GetRowCellValue(i2, "col_tamanho")

                linEpx.Qtd = gc_gvFolhaExpedicao.GetRowCellValue(i2, "col_qtd")

                linEpx.DataExpedicao = gc_gvFolhaExpedicao.GetRowCellValue(i2, "col_data_expedicao")

                linEpx.Eliminado = gc_gvFolhaExpedicao.GetRowCellValue(i2, "col_eliminado")

                linEpx.CodConfecao = gc_gvFolhaExpedicao.GetRowCellValue(i2, "col_cod_confecao")

                linEpx.DescConfecao = gc_gvFolhaExpedicao.GetRowCellValue(i2, "col_desc_confecao")

                ' The warehouse comes from the confeção selected in the lookup, so every
                ' line gets the same value. The same applies to DescConfecao above.
                Dim rowConfecao As DataRowView = TryCast(glueConfecao.Properties.GetRowByKeyValue(glueConfecao.EditValue), DataRowView)
                ' When no lookup row matches the selected key, the warehouse falls back to
                ' col_armazem of the popup's focused row.
                linEpx.CodArmazem = If(rowConfecao Is Nothing, gluevConfecao.GetRowCellDisplayText(gluevConfecao.FocusedRowHandle, "col_armazem"), rowConfecao("col_armazem").ToString())

                If Not linEpx.gravar(sqlCon, SqlTRns) Then
                    Throw New Exception
                End If
            Next

            ' The commit happens only after the header and all lines succeed. The Catch rolls back
            ' and leaves cabSaved and the save button unchanged, so the user can save again.
            SqlTRns.Commit()

            headerOK = True
        Catch ex As Exception
            MsgBox("Erro ao gravar folha de produção", MsgBoxStyle.Critical)
            SqlTRns.Rollback()
        Finally
            ' The Finally closes the connection after both commit and rollback.
            sqlCon.Close()

            sqlCom = Nothing
            SqlTRns = Nothing
            sqlCon = Nothing
        End Try


        If headerOK Then
            '//Desativa botão gravar ( Está gravado)
            btnGuardar.Enabled = False
            cabSaved = True
        End If

    End Sub

    ''' <summary>
    ''' Emptying the number resets the whole form and unbinds both grids. btnNovo and an unknown
    ''' typed number clear the screen this way. A non-empty number changes nothing here.
    ''' </summary>
    Private Sub txtNumExp_EditValueChanged(sender As Object, e As EventArgs) Handles txtNumExp.EditValueChanged
        If String.IsNullOrWhiteSpace(txtNumExp.EditValue) Then
            txtNumOf.EditValue = String.Empty
            gcArtigosOf.DataSource = Nothing
            gcFolhaExpedicao.DataSource = Nothing
            glueConfecao.EditValue = Nothing
            dtmDataExpedicao.Value = DateTime.Now
            chkAnulado.Checked = False
            txtSSCC.EditValue = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' The close prompt appears only while there are unsaved changes (save button enabled). Any
    ''' answer but Yes cancels the close.
    ''' </summary>
    Private Sub FormExpedicao_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If btnGuardar.Enabled = True Then
            If MsgBox("Existem alterações por gravar que vão ser perdidas." & vbCrLf & "Pretende sair?", MsgBoxStyle.YesNo, "BE TRACE") <> MsgBoxResult.Yes Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' With no number open, getAnterior receives an empty number. Otherwise an empty result keeps
    ''' the current number, which is then reloaded.
    ''' </summary>
    Private Sub btnAnterior_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAnterior.ItemClick
        If String.IsNullOrWhiteSpace(txtNumExp.EditValue) Then
            txtNumExp.EditValue = Class_RstExpedicao.getAnterior("")
        Else
            Dim strOfAnt As String = Class_RstExpedicao.getAnterior(txtNumExp.EditValue)
            If Not String.IsNullOrWhiteSpace(strOfAnt) Then
                txtNumExp.EditValue = strOfAnt
            End If
        End If
        'Vai limpar os dados presentes na visao actual
        carregarExpedicaoNavegacao()
        ' A navigated shipment is already stored, so it starts unchanged with cabSaved True.
        ' carregarGuia runs last, once the number is in place.
        btnGuardar.Enabled = False
        cabSaved = True
        carregarGuia()
    End Sub

    ''' <summary>
    ''' Follows the same steps as btnAnterior_ItemClick, using getSeguinte.
    ''' </summary>
    Private Sub btnSeguinte_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSeguinte.ItemClick
        If String.IsNullOrWhiteSpace(txtNumExp.EditValue) Then
            txtNumExp.EditValue = Class_RstExpedicao.getSeguinte("")
        Else
            Dim strOfAnt As String = Class_RstExpedicao.getSeguinte(txtNumExp.EditValue)
            If Not String.IsNullOrWhiteSpace(strOfAnt) Then
                txtNumExp.EditValue = strOfAnt
            End If
        End If
        'Vai limpar os dados presentes na visao actual
        carregarExpedicaoNavegacao()
        btnGuardar.Enabled = False
        cabSaved = True
        carregarGuia()
    End Sub

    ''' <summary>
    ''' The result is assigned without an empty check. If it is empty and differs from the current
    ''' value, txtNumExp_EditValueChanged clears the form before the loads run.
    ''' </summary>
    Private Sub btnUltimo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnUltimo.ItemClick
        txtNumExp.EditValue = Class_RstExpedicao.getUltimo()
        carregarExpedicaoNavegacao()
        btnGuardar.Enabled = False
        cabSaved = True
        carregarGuia()
    End Sub

    ''' <summary>
    ''' Follows the same steps as btnUltimo_ItemClick, using getPrimeiro.
    ''' </summary>
    Private Sub btnPrimeiro_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPrimeiro.ItemClick
        txtNumExp.EditValue = Class_RstExpedicao.getPrimeiro()
        carregarExpedicaoNavegacao()
        btnGuardar.Enabled = False
        cabSaved = True
        carregarGuia()
    End Sub


    ''' <summary>
    ''' Loads a stored shipment into the controls: OF (which reloads its articles), confeção, date,
    ''' cancelled flag and lines. Each step has its own Try, so a failed lookup leaves that control
    ''' as it was, except the date, which falls back to now.
    ''' </summary>
    Private Sub carregarExpedicaoNavegacao()
        'Carrega a informação já presente de forma a ser possível alterar

        Try
            txtNumOf.EditValue = Class_RstFolhaProducao.getNumOf(txtNumExp.EditValue)
        Catch ex As Exception

        End Try
        Try
            glueConfecao.EditValue = Class_RstConfecao.getCodConfecao(txtNumExp.EditValue)
        Catch ex As Exception

        End Try

        Try
            dtmDataExpedicao.Value = Class_RstExpedicao.getDataExpedicao(txtNumExp.EditValue)
        Catch ex As Exception
            dtmDataExpedicao.Value = DateTime.Now
        End Try

        Try
            chkAnulado.Checked = Class_RstExpedicao.getAnulado(txtNumExp.EditValue)
        Catch ex As Exception

        End Try

        Try
            gcFolhaExpedicao.DataSource = Class_RstExpedicao.linha.getView(txtNumExp.EditValue)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clearing on focus is what empties the field after each scan, since the scan handlers return
    ''' focus here.
    ''' </summary>
    Private Sub txtSSCC_GotFocus(sender As Object, e As EventArgs) Handles txtSSCC.GotFocus
        txtSSCC.EditValue = String.Empty
    End Sub


    ''' <summary>
    ''' An empty key with text still showing is treated as a confeção without a warehouse code. The
    ''' warning is shown and the SSCC field keeps its previous enabled state. Otherwise scanning is
    ''' allowed only while a confeção is selected.
    ''' </summary>
    Private Sub glueConfecao_EditValueChanged(sender As Object, e As EventArgs) Handles glueConfecao.EditValueChanged

        Dim strCodConf As String = glueConfecao.EditValue

        If String.IsNullOrWhiteSpace(strCodConf) And Not String.IsNullOrWhiteSpace(glueConfecao.Text) Then

            MsgBox("Esta confeção não tem um código de armazém válido." & vbCrLf & "Para poder utilizalo terá que indicar o seu armazém no EticaData.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub
        End If

        If String.IsNullOrWhiteSpace(glueConfecao.EditValue) Then
            txtSSCC.Enabled = False
        Else
            txtSSCC.Enabled = True
        End If


    End Sub


    ''' <summary>
    ''' The ERP guia is created only when the shipment has no document number yet and nothing is
    ''' pending to save, because its lines are read from the stored shipment. A document number
    ''' appears only when creation succeeds, and only then are registration, document type and
    ''' shipping means written to the header.
    ''' </summary>
    Private Sub btnGuia_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGuia.ItemClick
        'Gerar guia apartir da info das expedição presentes na folha

        If String.IsNullOrWhiteSpace(txtNumeroDoc.EditValue) Then
            'Não existe guia associada
            If Not btnGuardar.Enabled Then
                'Nao existem alteraçoes de exped por gravar
                'Criar a Guia do documento a partir da informação da expedição
                CriaGuiaExpedicaoERP()
                'Depois gravar na informação relativa à expedição, gravar a informação do num doc da guia,tipo,matricula
                If Not String.IsNullOrWhiteSpace(txtNumeroDoc.EditValue) Then
                    'Gravar Documento
                    atualizarExpedicao()
                End If

            Else
                'Pede para guardar as alterações efectuadas
                MsgBox("Guarde o documento em questão antes de criar a guia.")
            End If
        Else
            'Já existe um documento EticaData associado à expedição
            MsgBox("Já existe um documento EticaData para esta expedição.")
        End If
    End Sub


    ''' <summary>
    ''' Writes the guia fields to the header through updateExpedicaoGuia. A False result and an
    ''' exception lead to the same message and a False return.
    ''' </summary>
    Private Function atualizarExpedicao() As Boolean
        Dim Matricula As String = txtMatricula.EditValue
        Dim MeioExp As String = glueMeioExpedicao.EditValue
        Dim CodTipoDoc As String = glueTipoDoc.EditValue
        Dim NumExpedicao As String = txtNumExp.EditValue

        Try
            Dim cabExp As New Class_RstExpedicao
            cabExp.Numero = NumExpedicao
            cabExp.Matricula = Matricula
            cabExp.CodDocumentoERP = CodTipoDoc
            cabExp.CodMeioExpedicao = MeioExp
            If Not cabExp.updateExpedicaoGuia() Then
                Throw New Exception
            End If
        Catch ex As Exception
            MsgBox("Erro ao atualizar informação sobre a guia na expedição.", MsgBoxStyle.Exclamation, "BE TRACE")
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Builds a new purchase movement in the Eticadata ERP from the stored shipment. The header
    ''' comes from the form fields with the confeção as entity, followed by one note line and one
    ''' line per row of View_ERP_Expedicao_Confecao_Lin. After Validate and Update succeed, the new
    ''' document number is written to the shipment header and shown in txtNumeroDoc. On any failure
    ''' a message is shown and txtNumeroDoc stays empty.
    ''' </summary>
    Private Sub CriaGuiaExpedicaoERP()

        Dim myTipoDocERP As String
        Dim myNumExpedicao As String

        If String.IsNullOrWhiteSpace(txtNumExp.EditValue) Then
            MsgBox("Insira uma expedição!")
            Exit Sub
        End If

        ' Document type and shipping means are both required because they go into the ERP header.
        If glueTipoDoc.EditValue = "" Then
            MsgBox("Selecione o tipo de documento!")
            Exit Sub
        End If

        If glueMeioExpedicao.EditValue = "" Then
            MsgBox("Selecione o meio de expedição!")
            Exit Sub
        End If

        '//===============================================================================================================================================================================================
        '//Obtem cabecalho da expedição utilizada para criar o novo documento - Doc Aberto
        '//===============================================================================================================================================================================================
        Dim _MovCompra As Eticadata.ERP.MovCompra
        Dim sqlCon As New SqlConnection(Class_RstGlobais.conexao)

        myTipoDocERP = ""
        myTipoDocERP = glueTipoDoc.EditValue

        myNumExpedicao = ""
        myNumExpedicao = txtNumExp.EditValue


        ' The number is read right after GetNew, before any lines are added. This is the value
        ' later written to StrNumDocERP.
        _MovCompra = Class_RstGlobais.myEtiApp.Movimentos.MovCompras.GetNew(myTipoDocERP, Class_RstGlobais.secçao)
        Dim NumDocERP As String = _MovCompra.Cabecalho.NumeroStr

        Dim NumDocAb As Eticadata.ERP.Fornecedor
        Dim blnValidaDocumento As Boolean

        '//Valida entidade origem
        With _MovCompra.Cabecalho
            ' The entity is set through AlteraEntidade and then CodEntidade is also assigned
            ' directly, both with the selected confeção code.
            _MovCompra.AlteraEntidade(2, glueConfecao.EditValue, True, True)

            .CodEntidade = glueConfecao.EditValue

            '//Moeda do documento
            _MovCompra.AlteraMoeda("EUR", False, False)
            ' The shipment number goes into NumExterno, which ties the ERP document back to this
            ' shipment.
            .NumExterno = myNumExpedicao

            .Data = DateTime.Now.Date
            ' Loading time is 30 minutes ahead, as hours and minutes. At 14:45 it is "15:15" and
            ' at 23:50 it is "00:20", while Data stays today's date.
            Dim newtime As Date = DateTime.Now.AddMinutes(30)
            .HoraCarga = Format(newtime, "HH") & ":" & Format(newtime, "mm")

            .MeioExpedicao = glueMeioExpedicao.EditValue

            .Viatura = txtMatricula.EditValue

            ' col_doc_saft is read from the popup's focused row. DBNull counts as 0, and SaftDocNO
            ' is set only for a positive value.
            Dim dateSAFTDoc_Origem As Integer = If(IsDBNull(gluevTipoDoc.GetFocusedRowCellValue("col_doc_saft")), 0, gluevTipoDoc.GetFocusedRowCellValue("col_doc_saft"))
            If dateSAFTDoc_Origem > 0 Then
                .SaftDocNO = dateSAFTDoc_Origem
            End If

            .LocalCarga = "N/INSTALAÇÕES"
            .LocalDescarga = "DESTINATÁRIO"

        End With

        NumDocAb = Class_RstGlobais.myEtiApp.Tabelas.Fornecedores.Find(glueConfecao.EditValue)

        Dim myNumImposto As Integer = 1

        '//Percorre linhas das expedições
        Try
            sqlCon.Open()

            Dim sqlCom As SqlCommand = New SqlCommand
            ' Lines come from the stored shipment through the view, not from the grid, which is
            ' why unsaved changes block creation.
            sqlCom.CommandText = "SELECT strNumExpedicao, strCodArtigo, fltQtd, strArtigoDescricao, strCodArmazem FROM View_ERP_Expedicao_Confecao_Lin WHERE (strNumExpedicao = @strNumExpedicao)"
            ' If(CStr(...), String.Empty) turns Nothing into an empty string, so the parameter
            ' always has a value.
            sqlCom.Parameters.AddWithValue("@strNumExpedicao", If(CStr(txtNumExp.EditValue), String.Empty))
            sqlCom.Connection = sqlCon
            Dim reader As SqlDataReader = sqlCom.ExecuteReader

            ' contador is the ERP line index. It starts at 1 and is shared by the note line and
            ' the article lines.
            Dim contador As Integer = 1
            Dim cabecalhoAdicionado As String = String.Empty
            Dim codExpedicaoAtual As String = String.Empty
            Dim descrExpedicaoAtual As String = String.Empty

            While reader.Read
                'Linha 1: nota com o número da expedição
                'Linhas seguintes: artigos com quantidade e armazém

                Try
                    ' Each field is converted with CStr or CDbl, so a DBNull in any column throws
                    ' and is handled as a failed line.
                    Dim strCodArtigo As String = CStr(reader("strCodArtigo"))
                    Dim dblQtd As Double = CDbl(reader("fltQtd"))
                    Dim descricao As String = CStr(reader("strArtigoDescricao"))
                    Dim strCodArmazem As String = CStr(reader("strCodArmazem"))

                    ' The first row also writes the note line at index 1. Example with two rows:
                    ' note at 1, articles at 2 and 3, and contador ends at 4.
                    If contador = 1 Then
                        _MovCompra.AddLin(contador)
                        With _MovCompra.Lines.Item(contador)
                            .TipoLinha = 0
                            'utilizar o grafismo para colacar os dados da expedição (nota)
                            .DescArtigo = "Referente à nossa expedição número:" & reader("strNumExpedicao") '# cod_expedição
                        End With
                        contador = contador + 1
                    End If

                    '//Adiciona linha
                    _MovCompra.AddLin(contador)
                    With _MovCompra.Lines.Item(contador)
                        .TipoLinha = 5
                        .CodArtigo = strCodArtigo
                        .CodArmazem = strCodArmazem
                        .DescArtigo = descricao
                        .Quantidade = dblQtd


                    End With
                    'definido armazem com que trabalha
                    _MovCompra.AlteraArmazem(contador, strCodArmazem, False, False)

                    ' After the direct assignments above, the Altera calls apply the same
                    ' warehouse, article and quantity through the movement's own methods. The
                    ' price is then forced to 0 and the tax set from myNumImposto before the line
                    ' total is worked out.
                    _MovCompra.AlteraArtigo(contador, strCodArtigo, True, False, False, 0, False, False)
                    _MovCompra.AlteraQuantidade(contador, dblQtd, True, False, False)


                    _MovCompra.AlteraPrecoUnitario(contador, 0)
                    _MovCompra.AlteraTaxaIVA(contador, myNumImposto)


                    _MovCompra.CalculaTotal(contador)

                    ' Document totals are recalculated after every added line.
                    _MovCompra.CalculaTotais()

                Catch ex As Exception
                    ' A failing line stops the whole document. Exit Sub passes through the outer
                    ' Finally, which closes the connection, and nothing is sent to the ERP.
                    MsgBox("Erro ao criar linha de documento: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Eticadata")
                    Exit Sub
                End Try

                contador = contador + 1

            End While

            reader.Close()

        Catch ex As Exception
            MsgBox("Erro ao ler linhas da expedição: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Eticadata")
            Exit Sub
        Finally
            sqlCon.Close()
        End Try


        '//Valida documento
        blnValidaDocumento = False
        ' A shipment with no rows in the view gives no lines, so nothing is validated or sent and
        ' no message is shown.
        If _MovCompra.CountLin > 0 Then
            Try
                If _MovCompra.Validate(True) Then
                    '//===============================================================================================================================================================================================
                    '//Cria o obj para criar liquidação 
                    '//===============================================================================================================================================================================================
                    Dim objLI As List(Of Eticadata.ERP.MovLiquidacao) = New List(Of Eticadata.ERP.MovLiquidacao)


                    '//===============================================================================================================================================================================================
                    '//Actualiza o documento
                    '//===============================================================================================================================================================================================
                    Class_RstGlobais.myEtiApp.Movimentos.MovCompras.Update(_MovCompra, False, False, 0, String.Empty)

                    ' An empty EtiErrorCode is the success test after Update.
                    If String.IsNullOrEmpty(_MovCompra.EtiErrorCode) Then

                        Try
                            sqlCon.Open()

                            Dim sqlComUP As SqlCommand = New SqlCommand
                            sqlComUP.Connection = sqlCon
                            ' The update touches only a non-deleted header that has no ERP number
                            ' yet, so a shipment is linked to at most one document.
                            sqlComUP.CommandText = "UPDATE [Mov_Expedicao_Cab] SET [StrNumDocERP] = @StrNumDocERP WHERE [bitEliminado] = '0' AND [StrNumDocERP] IS NULL AND [strNumero] = @strNumero"
                            sqlComUP.Parameters.AddWithValue("@StrNumDocERP", If(NumDocERP, String.Empty))
                            sqlComUP.Parameters.AddWithValue("@strNumero", If(CStr(txtNumExp.EditValue), String.Empty))
                            ' After the update txtNumeroDoc receives the ERP number.
                            ' btnGuia_ItemClick checks it before saving the guia fields, and it
                            ' blocks further scans and a second guia.
                            sqlComUP.ExecuteNonQuery()

                            'Atualiza numero doc guia no form para que possa ser gravado
                            txtNumeroDoc.EditValue = NumDocERP

                            MsgBox("Documento inserido com sucesso!" & vbCrLf & " Guia Expedição: " & NumDocERP)
                        Catch ex As Exception
                            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
                            Exit Sub
                        Finally
                            sqlCon.Close()
                        End Try

                    Else
                        ' For an ERP error after Update, the main form's progress bar is reset and
                        ' the method ends without a message, with txtNumeroDoc still empty.
                        FormRst0Principal.ToolStripProgressBar1.Value = 0
                        Exit Sub
                    End If

                Else
                    ' Validate returned False, so the ERP error and warning texts are shown
                    ' together.
                    MsgBox("[2]Erro no documento de Expedição para Confeção: " & _MovCompra.EtiErrorDescription & vbCrLf & _MovCompra.EtiErrorDescription_IS & vbCrLf & _MovCompra.EtiWarningDescription, MsgBoxStyle.Critical, "Eticadata")
                    blnValidaDocumento = True
                    FormRst0Principal.ToolStripProgressBar1.Value = 0
                    Exit Sub
                End If

            Catch ex As Exception

                ' An exception during validation, update or header linking ends here with its
                ' message, source and stack trace.
                MsgBox("[3]Erro no documento de  Expedição para Confeção: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Eticadata")
                blnValidaDocumento = True
                FormRst0Principal.ToolStripProgressBar1.Value = 0
                Exit Sub

            End Try

        End If
        _MovCompra = Nothing
    End Sub

    Private Sub txtSSCC_MouseUp(sender As Object, e As MouseEventArgs) Handles txtSSCC.MouseUp
        Class_RstGlobais.callTeclado(sender, False)
    End Sub

    Private Sub txtMatricula_MouseUp(sender As Object, e As MouseEventArgs) Handles txtMatricula.MouseUp
        Class_RstGlobais.callTeclado(sender, False)
    End Sub
End Class

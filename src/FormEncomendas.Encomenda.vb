' Holds an order's header data in the nested encomenda class and wires the form's handlers for the
' order-lines grid, the per-player summary grid, the client and state lookups and the report
' preview. Editing a line recalculates the totals shown in the footer text boxes and enables Save,
' and the row context menu deletes the focused line. The form's item field, an encomenda, provides
' the Modelos list for the summary grid and the Hash parameter that restricts the report.
' Navigation and edit ribbon groups follow the exercise and document-type lookups.
Imports BeTrace
Imports Eticadata
Imports Eticadata.Structs
Imports Eticadata.Resources
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Eticadata.Serialization
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Images
Imports CYBEZODLL
Partial Public Class FormEncomendas
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Friend Class - DataEncomenda"
    Partial Public Class encomenda

        ''' <summary>
        ''' Section and exercise come from the active ERP application, so a bare order belongs to
        ''' the currently open section and exercise; type and number stay unset.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            _Seccao = Class_RstGlobais.myEtiApp.ActiveSeccao.Codigo
            _Exercicio = Class_RstGlobais.myEtiApp.ActiveExercicio.Codigo
        End Sub

        ''' <summary>
        ''' Only the exercise is supplied; the section is still the active one, and the number is
        ''' whatever getNumeroLivre returns for that section, exercise and document type.
        ''' </summary>
        Public Sub New(ByVal tipoDoc As String, ByVal exercicio As String)
            MyBase.New()
            _Seccao = Class_RstGlobais.myEtiApp.ActiveSeccao.Codigo
            _Exercicio = exercicio
            _TipoDoc = tipoDoc
            _Numero = Me.getNumeroLivre(_Seccao, _Exercicio, _TipoDoc)

            ' getdata is called only after section, exercise, type and number have all been
            ' assigned above.
            Me.getdata()
        End Sub

        ''' <summary>
        ''' Auto-property with a default, unlike the members below, which read and write backing
        ''' fields declared elsewhere in the partial class.
        ''' </summary>
        Public Property Concluida As Boolean = False
        'ERP
        ''' <summary>
        ''' The initial value converts to the string "0", not an empty string.
        ''' </summary>



        Public Property Id() As Integer
            Get
                Return _Id
            End Get
            Set(ByVal value As Integer)
                _Id = value
            End Set
        End Property

        Public Property Seccao() As String
            Get
                Return _Seccao
            End Get
            Set(ByVal value As String)
                _Seccao = value
            End Set
        End Property

        Public Property Exercicio() As String
            Get
                Return _Exercicio
            End Get
            Set(ByVal value As String)
                _Exercicio = value
            End Set
        End Property

        Public Property TipoDoc() As String
            Get
                Return _TipoDoc
            End Get
            Set(ByVal value As String)
                _TipoDoc = value
            End Set
        End Property

        Public Property Numero() As Integer
            Get
                Return _Numero
            End Get
            Set(ByVal value As Integer)
                _Numero = value
            End Set
        End Property

        Public Property Hash() As String
            Get
                Return _Hash
            End Get
            Set(ByVal value As String)
                _Hash = value
            End Set
        End Property

        Public Property [Data]() As DateTime
            Get
                Return _Data
            End Get
            Set(ByVal value As DateTime)
                _Data = value
            End Set
        End Property

        Public Property Anulado() As Boolean
            Get
                Return _Anulado
            End Get
            Set(ByVal value As Boolean)
                _Anulado = value
            End Set
        End Property

        Public Property Cliente_Codigo() As String
            Get
                Return _Cliente_Codigo
            End Get
            Set(ByVal value As String)
                _Cliente_Codigo = value
            End Set
        End Property

        Public Property Cliente_Nome() As String
            Get
                Return _Cliente_Nome
            End Get
            Set(ByVal value As String)
                _Cliente_Nome = value
            End Set
        End Property

        Public Property NumeroExterno() As String
            Get
                Return _NumeroExterno
            End Get
            Set(ByVal value As String)
                _NumeroExterno = value
            End Set
        End Property

        Public Property Desconto() As Decimal
            Get
                Return _Desconto
            End Get
            Set(ByVal value As Decimal)
                _Desconto = value
            End Set
        End Property

        Public Property Condicao_Pagamento() As String
            Get
                Return _Condicao_Pagamento
            End Get
            Set(ByVal value As String)
                _Condicao_Pagamento = value
            End Set
        End Property

        Public Property Moeda_Codigo() As String
            Get
                Return _Moeda_Codigo
            End Get
            Set(ByVal value As String)
                _Moeda_Codigo = value
            End Set
        End Property

        Public Property Observao() As String
            Get
                Return _Observao
            End Get
            Set(ByVal value As String)
                _Observao = value
            End Set
        End Property

        Public Property Estado_Codigo() As String
            Get
                Return _Estado_Codigo
            End Get
            Set(ByVal value As String)
                _Estado_Codigo = value
            End Set
        End Property

        Public Property Estado_Data() As DateTime
            Get
                Return _Estado_Data
            End Get
            Set(ByVal value As DateTime)
                _Estado_Data = value
            End Set
        End Property

        Public Property Estado_Observacao() As String
            Get
                Return _Estado_Observacao
            End Get
            Set(ByVal value As String)
                _Estado_Observacao = value
            End Set
        End Property

        Public Property Total_Desconto() As Decimal
            Get
                Return _Total_Desconto
            End Get
            Set(ByVal value As Decimal)
                _Total_Desconto = value
            End Set
        End Property

        Public Property Total_Documento() As Decimal
            Get
                Return _Total_Documento
            End Get
            Set(ByVal value As Decimal)
                _Total_Documento = value
            End Set
        End Property

        ''' <summary>
        ''' These ERP_ members form a second set of section, exercise, document type and number,
        ''' plus a string number, kept apart from the order's own key above.
        ''' </summary>
        Public Property ERP_Seccao() As String
            Get
                Return _ERP_Seccao
            End Get
            Set(ByVal value As String)
                _ERP_Seccao = value
            End Set
        End Property

        Public Property ERP_Exercicio() As String
            Get
                Return _ERP_Exercicio
            End Get
            Set(ByVal value As String)
                _ERP_Exercicio = value
            End Set
        End Property

        Public Property ERP_Tipo_Doc() As String
            Get
                Return _ERP_Tipo_Doc
            End Get
            Set(ByVal value As String)
                _ERP_Tipo_Doc = value
            End Set
        End Property

        Public Property ERP_Numero() As Integer
            Get
                Return _ERP_Numero
            End Get
            Set(ByVal value As Integer)
                _ERP_Numero = value
            End Set
        End Property

        Public Property ERP_StrNumero() As String
            Get
                Return _ERP_StrNumero
            End Get
            Set(ByVal value As String)
                _ERP_StrNumero = value
            End Set
        End Property

        Public Property Linhas() As List(Of linha)
            Get
                Return _Linhas
            End Get
            Set(ByVal value As List(Of linha))
                _Linhas = value
            End Set
        End Property

        ''' <summary>
        ''' The list bound directly as the data source of the per-player summary grid in
        ''' carregarInfoPorJogador.
        ''' </summary>
        Public Property Modelos() As List(Of modelo)
            Get
                Return _Modelos
            End Get
            Set(ByVal value As List(Of modelo))
                _Modelos = value
            End Set
        End Property

        Public Property DataRegisto() As DateTime
            Get
                Return _DataRegisto
            End Get
            Set(ByVal value As DateTime)
                _DataRegisto = value
            End Set
        End Property

        Public Property UserRegisto() As String
            Get
                Return _UserRegisto
            End Get
            Set(ByVal value As String)
                _UserRegisto = value
            End Set
        End Property

        Public Property DataAlteracao() As DateTime
            Get
                Return _DataAlteracao
            End Get
            Set(ByVal value As DateTime)
                _DataAlteracao = value
            End Set
        End Property

        Public Property UserAlteracao() As String
            Get
                Return _UserAlteracao
            End Get
            Set(ByVal value As String)
                _UserAlteracao = value
            End Set
        End Property


        ''' <summary>
        ''' Start as an empty string and zero, so reading them before anything assigns them never
        ''' gives Nothing.
        ''' </summary>
        Public Property message As String = String.Empty
        Public Property afected_rows As Integer = 0
    End Class


    Private Sub gc_gvLinhas_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles gc_gvLinhas.InvalidRowException
        ' The article code is read first to tell a blank row from a row holding a real article.
        Dim _CodigoArtigo = gc_gvLinhas.GetRowCellValue(e.RowHandle, "col_artigo_codigo")
        ' DBNull becomes an empty string; a plain Nothing also ends up as Nothing, and
        ' IsNullOrWhiteSpace treats both as blank.
        Dim _strCodigoArtigo As String = If(IsDBNull(_CodigoArtigo), String.Empty, gc_gvLinhas.GetRowCellValue(e.RowHandle, "col_artigo_codigo"))

        ' A row without an article shows the exception text and uses Ignore so the grid gives up
        ' on that row; a row with an article uses NoAction, which suppresses the grid's own
        ' message and leaves the row for correction.
        If String.IsNullOrWhiteSpace(_strCodigoArtigo) Then
            MsgBox(e.Exception.Message)
            e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.Ignore
        Else
            e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
        End If

    End Sub

    Private Sub gc_gvLinhas_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gc_gvLinhas.PopupMenuShowing

        ' With no focused data row there is no value, and the method returns before adding any
        ' menu item.
        Dim _CodigoArtigo = gc_gvLinhas.GetRowCellValue(gc_gvLinhas.FocusedRowHandle, "col_artigo_codigo")
        If _CodigoArtigo Is Nothing Then Return
        ' Items are added only to the row menu, not to column header or footer menus.
        If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then
            ' The col_lin value becomes the header caption; for example 3 gives "Linha 3".
            Dim _rowString As Integer = gc_gvLinhas.GetRowCellValue(gc_gvLinhas.FocusedRowHandle, "col_lin")
            Dim _HeaderItem As New DXMenuHeaderItem
            _HeaderItem.Caption = "Linha " & _rowString

            Dim clearItem As New DXMenuItem("Eliminar linha", AddressOf MenuContexto_EliminarLinha, ImageResourceCache.Default.GetImage("images/edit/delete_16x16.png"))
            ' The row handle is stored in Tag so the click handler knows which row to delete even
            ' if focus has moved by then.
            clearItem.Tag = gc_gvLinhas.FocusedRowHandle
            clearItem.BeginGroup = True
            e.Menu.Items.Add(_HeaderItem)
            e.Menu.Items.Add(clearItem)
        End If
    End Sub
    Private Sub MenuContexto_EliminarLinha(sender As Object, e As EventArgs)
        Dim item As DXMenuItem = DirectCast(sender, DXMenuItem)

        ' Tag holds an Integer handle; it is turned into a String here and back into an Integer
        ' for DeleteRow, for example handle 3 becomes "3" and then 3 again.
        Dim _rowsString As String = item.Tag
        gc_gvLinhas.DeleteRow(_rowsString)
    End Sub
    ''' <summary>
    ''' Every committed row edit both refreshes the totals and marks the document as changed.
    ''' </summary>
    Private Sub gc_gvLinhas_RowUpdated(sender As Object, e As RowObjectEventArgs) Handles gc_gvLinhas.RowUpdated
        Call calculaTotais()
        btnGuardar.Enabled = True
    End Sub

    ''' <summary>
    ''' Sums over every grid row from 0 to RowCount - 1, counting only rows whose col_tipo is 0;
    ''' other types add nothing to any total.
    ''' </summary>
    Private Sub calculaTotais()
        Dim totalMercadoria As Decimal = 0
        Dim totalDesconto As Decimal = 0
        Dim totalIVA As Decimal = 0
        Dim totalDoc As Decimal = 0


        For r As Integer = 0 To gc_gvLinhas.RowCount - 1
            Dim _tipo As Integer = gc_gvLinhas.GetRowCellValue(r, "col_tipo")
            If _tipo = 0 Then

                Dim _ValorDesconto As Decimal = 0
                Dim _ValorIVA As Decimal = 0
                Dim _preco As Decimal = 0
                Dim _quantidade As Decimal = 0
                ' The cell values are converted implicitly to Decimal, so a row with an empty
                ' numeric cell makes the conversion fail.
                _preco = gc_gvLinhas.GetRowCellValue(r, "col_preco")
                _quantidade = gc_gvLinhas.GetRowCellValue(r, "col_quantidade")
                _ValorDesconto = gc_gvLinhas.GetRowCellValue(r, "col_total_desconto")
                Dim _valorMercadoria As Decimal = gc_gvLinhas.GetRowCellValue(r, "col_total_linha")
                Dim _TaxaIVA As Decimal = gc_gvLinhas.GetRowCellValue(r, "col_artigo_iva_taxa")

                ' VAT is a percentage of the line total, for example a line total of 80 at a rate
                ' of 23 gives 18.4.
                _ValorIVA = (_valorMercadoria * _TaxaIVA) / 100

                ' Merchandise is the gross price times quantity, while totalDoc sums the line
                ' totals, which are taken to be already net of discount.
                totalMercadoria += _preco * _quantidade
                totalDesconto += _ValorDesconto
                totalIVA += _ValorIVA
                totalDoc += _valorMercadoria

            End If
        Next


        ' Worked example for one line at price 10, quantity 10, discount 20, line total 80 and
        ' rate 23: merchandise 100, discount 20, VAT 18.4, net value 80, grand total 98.4.
        txtTotalMercadoria.Text = totalMercadoria
        txtTotalDesconto.Text = totalDesconto
        txtTotalIVA.Text = totalIVA
        ' Net value is gross merchandise minus discount and does not use the col_total_linha sum.
        txtTotalValorLiquido.Text = (totalMercadoria - totalDesconto)
        ' Grand total is the summed line totals plus VAT, so it matches the net value plus VAT
        ' only while each line total equals price times quantity minus its discount.
        txtTotal.Text = (totalDoc + totalIVA)


    End Sub

    Private Sub carregarInfoPorJogador()

        ' BeginUpdate holds back redrawing while the source and many column settings change; the
        ' Finally block always calls the matching EndUpdate.
        gc_gvResumoJogador.BeginUpdate()
        Try
            gcResumoJogador.DataSource = item.Modelos

            ' Columns exist only once the binding has generated them from the list's element type;
            ' otherwise the layout step is skipped.
            If gc_gvResumoJogador.Columns.Count > 0 Then
                ' If any named column is absent, the exception ends this block there and the
                ' settings after it are skipped without any message.
                Try

                    gc_gvResumoJogador.Columns("Id").Visible = False
                    gc_gvResumoJogador.Columns("Seccao").Visible = False
                    gc_gvResumoJogador.Columns("Exercicio").Visible = False
                    gc_gvResumoJogador.Columns("TipoDoc").Visible = False
                    gc_gvResumoJogador.Columns("Numero").Visible = False
                    gc_gvResumoJogador.Columns("Linha").Visible = False
                    gc_gvResumoJogador.Columns("HashCab").Visible = False

                    gc_gvResumoJogador.Columns("Equipa_Codigo").Visible = False

                    gc_gvResumoJogador.Columns("Equipamento_Codigo").Caption = "Equipamento"
                    ' VisibleIndex values set here decide the left-to-right order of the visible
                    ' columns, with the equipment first and the goalkeeper column second.
                    gc_gvResumoJogador.Columns("Equipamento_Codigo").VisibleIndex = 0

                    gc_gvResumoJogador.Columns("IdEquipamento").Visible = False
                    gc_gvResumoJogador.Columns("Jogador_Codigo").Caption = "Cód. Jogador"
                    gc_gvResumoJogador.Columns("Jogador_Codigo").Visible = False
                    gc_gvResumoJogador.Columns("Jogador_Nome").Caption = "Nome Jogador"
                    gc_gvResumoJogador.Columns("Jogador_Nome_Camisola").Caption = "Nome Camisola"
                    gc_gvResumoJogador.Columns("Jogador_Nome_Camisola").Visible = True


                    gc_gvResumoJogador.Columns("Jogador_Numero").Caption = "Nº Camisola"
                    gc_gvResumoJogador.Columns("Jogador_Numero").Visible = True
                    gc_gvResumoJogador.Columns("Jogador_GR").Caption = "GR"
                    gc_gvResumoJogador.Columns("Jogador_GR").VisibleIndex = 1

                    gc_gvResumoJogador.Columns("Modelo_Codigo").Caption = "Modelo"
                    gc_gvResumoJogador.Columns("Modelo_Codigo").VisibleIndex = 4
                    gc_gvResumoJogador.Columns("Modelo_Descricao").Caption = "Mod. Descrição"
                    gc_gvResumoJogador.Columns("Modelo_Descricao").Visible = False
                    gc_gvResumoJogador.Columns("Modelo_Familia").Caption = "Família"
                    gc_gvResumoJogador.Columns("Modelo_Familia").VisibleIndex = 5

                    gc_gvResumoJogador.Columns("Modelo_Cor_Codigo").Visible = False
                    gc_gvResumoJogador.Columns("Modelo_Cor_Descricao").Caption = "Cor"
                    gc_gvResumoJogador.Columns("Modelo_Cor_Descricao").Visible = True

                    gc_gvResumoJogador.Columns("Tamanho_Codigo").Visible = False
                    gc_gvResumoJogador.Columns("Tamanho_Descricao").Caption = "Tamanho"
                    gc_gvResumoJogador.Columns("Tamanho_Descricao").VisibleIndex = 7

                    gc_gvResumoJogador.Columns("Artigo_Codigo").Caption = "Cód. ERP"
                    gc_gvResumoJogador.Columns("Artigo_Codigo").VisibleIndex = 9

                    gc_gvResumoJogador.Columns("Quantidade").Caption = "Quantidade"
                    gc_gvResumoJogador.Columns("Quantidade").VisibleIndex = 8

                    ' Summary is cleared before the add so repeated loads do not stack several Sum
                    ' items on the Quantidade column.
                    gc_gvResumoJogador.Columns("Quantidade").Summary.Clear()
                    ' Footer shows the sum of Quantidade with the format string, for example rows
                    ' of 2, 3 and 5 show "Total=10".
                    gc_gvResumoJogador.Columns("Quantidade").Summary.Add(DevExpress.Data.SummaryItemType.Sum, "Quantidade", "Total={0}")

                    gc_gvResumoJogador.Columns("DataRegisto").Visible = False
                    gc_gvResumoJogador.Columns("UserRegisto").Visible = False
                    gc_gvResumoJogador.Columns("DataAlteracao").Visible = False
                    gc_gvResumoJogador.Columns("UserAlteracao").Visible = False
                Catch ex As Exception

                End Try

            End If

        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        Finally
            gc_gvResumoJogador.EndUpdate()
        End Try
        ' Expanding, best fit and refresh run after EndUpdate so they work on the final layout.
        gc_gvResumoJogador.ExpandAllGroups()

        gc_gvResumoJogador.BestFitColumns()
        gc_gvResumoJogador.RefreshData()

    End Sub

    ''' <summary>
    ''' Navigation needs both an exercise and a document type; Or evaluates both sides, and each
    ''' EditValue is converted to a String for the check.
    ''' </summary>
    Private Sub controlaNavigation()
        If String.IsNullOrWhiteSpace(glueExercicio.EditValue) _
            Or String.IsNullOrWhiteSpace(glueTipoDoc.EditValue) Then
            rpgNavegacao.Enabled = False
        Else
            rpgNavegacao.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Editing depends only on a document type being chosen; the Nothing test comes first and
    ''' OrElse skips the string check when it is true.
    ''' </summary>
    Private Sub controlaEdition()
        If glueTipoDoc.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(glueTipoDoc.EditValue) Then
            rpgEdicao.Enabled = False
        Else
            rpgEdicao.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only acts while the lookup has focus, so values set from code, such as when loading an
    ''' order, are not blocked even if inactive.
    ''' </summary>
    Private Sub glueCliente_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles glueCliente.EditValueChanging
        Dim ddl As GridLookUpEdit = DirectCast(sender, GridLookUpEdit)
        If Not ddl.ContainsFocus Then Return

        If e.NewValue Is Nothing Then Return
        ' The key is resolved to its lookup row to read its inactive flag; a key not found in the
        ' list passes through unchanged.
        Dim _row As DataRowView = DirectCast(ddl.Properties.GetRowByKeyValue(e.NewValue), DataRowView)

        ' Setting Cancel keeps the previous value; this client list uses the column col_inativo.
        If _row IsNot Nothing AndAlso _row("col_inativo") Then
            Call MsgBox("Não é possível selecionar valor inativo.", vbExclamation, "CYBEZO")
            e.Cancel = True
            Return
        End If

    End Sub
    ''' <summary>
    ''' Same guard as the client lookup, but the states list marks inactive rows in a column named
    ''' Inativo.
    ''' </summary>
    Private Sub glueEstados_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles glueEstados.EditValueChanging
        Dim ddl As GridLookUpEdit = DirectCast(sender, GridLookUpEdit)
        If Not ddl.ContainsFocus Then Return

        If e.NewValue Is Nothing Then Return
        Dim _row As DataRowView = DirectCast(ddl.Properties.GetRowByKeyValue(e.NewValue), DataRowView)

        If _row IsNot Nothing AndAlso _row("Inativo") Then
            Call MsgBox("Não é possível selecionar valor inativo.", vbExclamation, "CYBEZO")
            e.Cancel = True
            Return
        End If

    End Sub

    ''' <summary>
    ''' Selects all text whenever a cell editor opens with a value, so typing replaces the old
    ''' value.
    ''' </summary>
    Private Sub gc_gvLinhas_ShownEditor(sender As System.Object, e As System.EventArgs) Handles gc_gvLinhas.ShownEditor
        Dim currentEditor As BaseEdit = gc_gvLinhas.ActiveEditor
        If currentEditor Is Nothing Then Return
        If currentEditor.EditValue Is Nothing Then Return

        ' The handler is removed before being added so an editor instance that is shown again
        ' never ends up with two MouseUp subscriptions.
        RemoveHandler currentEditor.MouseUp, New MouseEventHandler(AddressOf gcLinhas_Editor_MouseUp)
        AddHandler currentEditor.MouseUp, New MouseEventHandler(AddressOf gcLinhas_Editor_MouseUp)
        currentEditor.SelectAll()

    End Sub
    ''' <summary>
    ''' Clicking into the editor places the caret and drops the selection made on show, so it is
    ''' selected again on mouse up; only TextEdit-based editors are handled.
    ''' </summary>
    Private Sub gcLinhas_Editor_MouseUp(ByVal sender As Object, e As MouseEventArgs)
        Dim edit = TryCast(sender, TextEdit)
        If edit Is Nothing Then Return

        edit.SelectAll()
    End Sub

    ''' <summary>
    ''' Any change of the completed flag marks the document as needing a save.
    ''' </summary>
    Private Sub chkConcluida_CheckedChanged(sender As Object, e As EventArgs) Handles chkConcluida.CheckedChanged
        btnGuardar.Enabled = True
    End Sub

    Private Sub btnPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPreview.ItemClick
        setupReport(FormCrystal.TIPOS.PREVIEW)
    End Sub

    ''' <summary>
    ''' Fills the report dataset from two views, binds it to the Crystal report with the current
    ''' order's Hash, and shows the viewer for the preview type.
    ''' </summary>
    Private Sub setupReport(type As Integer)
        Dim cForm As New FormCrystal
        Dim fileNameAndPath As String = String.Empty
        Dim ds As New DataSet_EncomendasCliente
        Dim dt_cab As DataTable = ds.Tables("VIEW_Report_EncomendasCliente_Cab")
        Dim dt_dadosadicionais As DataTable = ds.Tables("VIEW_EncomendaCliente_Lin")

        Dim da As New SqlClient.SqlDataAdapter
        Dim strQuery As String = String.Empty
        Try
            ' Constraints are off so rows loaded from the views are not rejected by the typed
            ' dataset's keys or relations.
            ds.EnforceConstraints = False

            ' Both queries load the whole view without a filter; the Hash parameter set below is
            ' what limits the report to this order.
            strQuery = "SELECT * FROM VIEW_Report_EncomendasCliente_Cab"

            da = New SqlClient.SqlDataAdapter(strQuery, Class_RstGlobais.conexao)
            da.Fill(dt_cab)


            strQuery = "SELECT * FROM VIEW_EncomendaCliente_Lin"

            da = New SqlClient.SqlDataAdapter(strQuery, Class_RstGlobais.conexao)
            da.Fill(dt_dadosadicionais)

        Catch ex As SqlClient.SqlException
            ' On a SQL error the method returns before the report object is created.
            MsgBox(ex.Message, vbCritical, "CYBEZO")
            Return
        End Try

        Dim report As New Report_EncomendasCliente

        report.SetDataSource(ds)
        report.SetParameterValue("Hash", item.Hash)

        Try
            ' Select Case takes the first matching branch, so a value of 0 is handled by the empty
            ' branch and shows nothing.
            Select Case type
                Case 0
                Case FormCrystal.TIPOS.PREVIEW
                    ' The viewer form is shown without a modal wait, so it stays open alongside
                    ' this form.
                    cForm.CrystalReportViewer1.ReportSource = report
                    cForm.CrystalReportViewer1.Refresh()

                    cForm.Show()
                    cForm.BringToFront()
            End Select
        Catch ex As Exception
            MsgBox("ERROR: " & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Critical, "CYBEZO")
            ' The report is closed and disposed only on failure; on success it stays in use as the
            ' viewer's source.
            report.Close()
            report.Dispose()
            report = Nothing
            cForm = Nothing
            Return
        End Try


    End Sub

#End Region


End Class

' Fills six lookup editors (section, fiscal year, document type, customer, payment condition,
' currency) from ERP lists, and runs the entry, check and save steps for a light customer order.
' Each lookup has a pair of methods: one rebuilds the popup view's columns, and the other loads a
' DataTable and renames its columns to the same field names, so the view must be built before the
' data is bound. Novo resets the fields and unlocks only the header lookups. Gravar copies the
' control values into a Class_RstEncomendasLight, saves it, locks the form and rebinds the orders
' grid. The enabled state of the save button doubles as the flag for unsaved data.
Imports System.Deployment.Application
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraLayout

Partial Public Class FormEncomendasClienteLight
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Both properties start as an empty string rather than Nothing.
    ''' </summary>
    Public Property PdfPath As String = String.Empty
    Public Property bitMap As String = String.Empty

    ''' <summary>
    ''' Clearing first matters because Novo reloads this lookup, and the columns would otherwise be
    ''' added again on every reset. The field names must match the names CarregarGlueSeccao gives
    ''' the DataTable columns.
    ''' </summary>
    Private Sub CarregarGluevSeccao()
        gluevSeccao.Columns.Clear()

        'Codigo
        Dim Col As GridColumn = gluevSeccao.Columns.AddField("col_codigo")
        Col.Caption = "Código"
        Col.VisibleIndex = 0
        ' With Contains, the auto-filter row matches anywhere in the value, so typing "01" also
        ' finds "A01".
        Col.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains

        'Descricao
        Dim Col1 As GridColumn = gluevSeccao.Columns.AddField("col_descricao")
        Col1.Caption = "Descrição"
        Col1.VisibleIndex = 1
        Col1.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains
    End Sub

    ''' <summary>
    ''' Builds the columns before binding the data, then preselects the key of the first row. A
    ''' freshly loaded form therefore starts with the first section chosen.
    ''' </summary>
    Private Sub CarregarGlueSeccao()

        CarregarGluevSeccao()

        Dim dtltSeccao As New DataTable()

        ' The table returned here replaces the empty one created above. The renaming below goes by
        ' position, so it assumes the code comes first and the description second.
        dtltSeccao = Class_ERP.Seccao.getLista()

        'Definição colunas da datatable
        dtltSeccao.Columns(0).ColumnName = "col_codigo"
        dtltSeccao.Columns(1).ColumnName = "col_descricao"

        ' Display and value member are both the code, so the editor shows the same text as its
        ' EditValue.
        glueSeccao.Properties.DataSource = New BindingSource(dtltSeccao, Nothing)
        glueSeccao.Properties.DisplayMember = "col_codigo"
        glueSeccao.Properties.ValueMember = "col_codigo"

        gluevSeccao.BestFitColumns()

        glueSeccao.Refresh()

        '--------------------------------------------------------------

        glueSeccao.EditValue = glueSeccao.Properties.GetKeyValue(0)
    End Sub

    Private Sub CarregarGluevExercicio()
        gluevExercicio.Columns.Clear()

        'Codigo
        Dim Col As GridColumn = gluevExercicio.Columns.AddField("col_codigo")
        Col.Caption = "Código"
        Col.VisibleIndex = 0
        Col.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains
    End Sub

    ''' <summary>
    ''' Works like the section lookup, but binds a single code column and also preselects the first
    ''' row.
    ''' </summary>
    Private Sub CarregarGlueExercicio()

        CarregarGluevExercicio()

        Dim dtltExercicio As New DataTable()

        dtltExercicio = Class_ERP.Exercicio.getLista()

        'Definição colunas da datatable
        dtltExercicio.Columns(0).ColumnName = "col_codigo"



        glueExercicio.Properties.DataSource = New BindingSource(dtltExercicio, Nothing)
        glueExercicio.Properties.DisplayMember = "col_codigo"
        glueExercicio.Properties.ValueMember = "col_codigo"

        ' Columns keep their own widths instead of stretching to the popup. Unlike the other
        ' lookups, no BestFitColumns call follows.
        glueExercicio.Properties.View.OptionsView.ColumnAutoWidth = False


        glueExercicio.Refresh()

        '--------------------------------------------------------------

        glueExercicio.EditValue = glueExercicio.Properties.GetKeyValue(0)
    End Sub

    Private Sub CarregarGluevTipoDoc()
        gluevTipoDoc.Columns.Clear()
        'Codigo
        Dim Col As GridColumn = gluevTipoDoc.Columns.AddField("col_codigo")
        Col.Caption = "Código"
        Col.VisibleIndex = 0
        Col.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains

        'Descricao
        Dim Col1 As GridColumn = gluevTipoDoc.Columns.AddField("col_descricao")
        Col1.Caption = "Descrição"
        Col1.VisibleIndex = 1
        Col1.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains


    End Sub

    ''' <summary>
    ''' Unlike the section and fiscal year lookups, this one selects no first row. The document type
    ''' stays empty until the user picks one, which ValidarCampos checks.
    ''' </summary>
    Private Sub CarregarGlueTipoDoc()

        CarregarGluevTipoDoc()

        Dim dtltTipoDoc As New DataTable()

        dtltTipoDoc = Class_ERP.TipoDocumento.getListaEncomendas(True, False)

        'Definição colunas da datatable
        dtltTipoDoc.Columns(0).ColumnName = "col_codigo"
        dtltTipoDoc.Columns(1).ColumnName = "col_descricao"


        glueTipoDoc.Properties.DataSource = New BindingSource(dtltTipoDoc, Nothing)
        glueTipoDoc.Properties.DisplayMember = "col_codigo"
        glueTipoDoc.Properties.ValueMember = "col_codigo"

        gluevTipoDoc.BestFitColumns()

        glueTipoDoc.Refresh()

    End Sub

    Private Sub CarregarGluevCliente()
        gluevCliente.Columns.Clear()

        'Codigo
        Dim Col As GridColumn = gluevCliente.Columns.AddField("col_codigo")
        Col.Caption = "Código"
        Col.VisibleIndex = 0
        Col.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains

        'Descricao
        Dim Col1 As GridColumn = gluevCliente.Columns.AddField("col_descricao")
        Col1.Caption = "Descrição"
        Col1.VisibleIndex = 1
        Col1.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains

        'Contribuinte
        Dim Col2 As GridColumn = gluevCliente.Columns.AddField("col_contribuinte")
        Col2.Caption = "Contribuinte"
        Col2.VisibleIndex = 2
        Col2.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains

        'Inativo
        Dim Col3 As GridColumn = gluevCliente.Columns.AddField("col_inativo")
        Col3.Caption = "Inativo"
        ' A check editor shows the inactive flag as a checkbox. No auto-filter condition is set
        ' for this column.
        Col3.ColumnEdit = New RepositoryItemCheckEdit()
        Col3.VisibleIndex = 3

    End Sub

    Private Sub CarregarGlueCliente()

        CarregarGluevCliente()

        Dim dtltCliente As New DataTable()

        ' Four columns are renamed by position below, so the list must return code, name, taxpayer
        ' number and inactive flag in that order.
        dtltCliente = Class_ERP.Cliente.getLista()

        'Definição colunas da datatable
        dtltCliente.Columns(0).ColumnName = "col_codigo"
        dtltCliente.Columns(1).ColumnName = "col_descricao"
        dtltCliente.Columns(2).ColumnName = "col_contribuinte"
        dtltCliente.Columns(3).ColumnName = "col_inativo"

        glueCliente.Properties.DataSource = New BindingSource(dtltCliente, Nothing)
        glueCliente.Properties.DisplayMember = "col_codigo"
        ' The value member and the display member are both the code. EditValue
        ' therefore holds the customer code, and Gravar reads it back through
        ' GetDisplayText.
        glueCliente.Properties.ValueMember = "col_codigo"

        ' Hides inactive customers in the popup only. Their rows stay in the bound table.
        gluevCliente.ActiveFilterString = "[col_inativo] = False"

        gluevCliente.BestFitColumns()

        glueCliente.Refresh()

    End Sub

    Private Sub CarregarGluevCondPag()
        gluevCondPag.Columns.Clear()

        'Codigo
        Dim Col As GridColumn = gluevCondPag.Columns.AddField("col_codigo")
        Col.Caption = "Código"
        Col.VisibleIndex = 0
        Col.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains

        'Descricao
        Dim Col1 As GridColumn = gluevCondPag.Columns.AddField("col_descricao")
        Col1.Caption = "Descrição"
        Col1.VisibleIndex = 1
        Col1.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains

    End Sub

    Private Sub CarregarGlueCondPag()

        CarregarGluevCondPag()

        Dim dtltCondPag As New DataTable()

        dtltCondPag = Class_ERP.CondicaoPagamento.getLista()

        'Definição colunas da datatable
        dtltCondPag.Columns(0).ColumnName = "col_codigo"
        dtltCondPag.Columns(1).ColumnName = "col_descricao"


        glueCondPag.Properties.DataSource = New BindingSource(dtltCondPag, Nothing)
        ' The user sees the description, but EditValue holds the code. Gravar stores that code in
        ' Condicao_Pagamento.
        glueCondPag.Properties.DisplayMember = "col_descricao"
        glueCondPag.Properties.ValueMember = "col_codigo"

        glueCondPag.CalcBestSize()


        gluevCondPag.BestFitColumns()

        glueCondPag.Refresh()
    End Sub

    Private Sub CarregarGluevMoeda()
        gluevMoeda.Columns.Clear()

        'Codigo
        Dim Col As GridColumn = gluevMoeda.Columns.AddField("col_codigo")
        Col.Caption = "Código"
        Col.VisibleIndex = 0
        Col.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains

        'Descricao
        Dim Col1 As GridColumn = gluevMoeda.Columns.AddField("col_descricao")
        Col1.Caption = "Descrição"
        Col1.VisibleIndex = 1
        Col1.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains

    End Sub

    Private Sub CarregarGlueMoeda()

        CarregarGluevMoeda()

        Dim dtltMoeda As New DataTable()

        dtltMoeda = Class_ERP.Moeda.getLista()

        'Definição colunas da datatable
        dtltMoeda.Columns(0).ColumnName = "col_codigo"
        dtltMoeda.Columns(1).ColumnName = "col_descricao"


        glueMoeda.Properties.DataSource = New BindingSource(dtltMoeda, Nothing)
        ' As with payment conditions, the description is shown and the currency code is kept as
        ' the value that Gravar saves.
        glueMoeda.Properties.DisplayMember = "col_descricao"
        glueMoeda.Properties.ValueMember = "col_codigo"

        glueMoeda.CalcBestSize()


        gluevMoeda.BestFitColumns()

        glueMoeda.Refresh()
    End Sub

    ''' <summary>
    ''' Loads all six lookups. None of these loaders reads a value set by another, so their order
    ''' does not matter here.
    ''' </summary>
    Private Sub CarregarGlues()
        Call CarregarGlueSeccao()
        Call CarregarGlueExercicio()
        Call CarregarGlueTipoDoc()
        Call CarregarGlueCliente()
        Call CarregarGlueCondPag()
        Call CarregarGlueMoeda()
    End Sub

    ''' <summary>
    ''' Clears the entry fields, then reloads section and fiscal year, which preselect their first
    ''' row again. Document type, customer, payment condition and currency stay empty.
    ''' </summary>
    Private Sub Novo()

        glueSeccao.EditValue = String.Empty
        glueExercicio.EditValue = String.Empty
        glueTipoDoc.EditValue = String.Empty
        ' Zero is the "no number yet" value, which ValidarCampos rejects.
        txtNumero.EditValue = 0
        txtTipoDoc.Text = "[Cod] Tipo Documento"
        glueCliente.EditValue = String.Empty
        dtpData.EditValue = Date.Now()
        txtDesconto.EditValue = Nothing
        txtNumExterno.EditValue = String.Empty
        txtCliente.Text = "[Cod] Nome Cliente"
        glueCondPag.EditValue = String.Empty
        glueMoeda.EditValue = String.Empty
        txtObs.EditValue = String.Empty
        dtpData.EditValue = Date.Now()
        ' The delivery date can't be set earlier than the moment of the reset.
        dtpDataEntrega.Properties.MinValue = DateTime.Now
        dtpDataEntrega.EditValue = Date.Now()

        ' The default delivery is ten days ahead. A reset on the 5th gives the 15th at the same
        ' time of day.
        dtpDataEntrega.EditValue = dtpDataEntrega.DateTime.AddDays(+10)

        ' These reloads undo the empty EditValue set above for these two lookups.
        Call CarregarGlueSeccao()
        Call CarregarGlueExercicio()

        Call DesbloquearControlos()

    End Sub

    ''' <summary>
    ''' This method does not call ValidarCampos itself. Every control value is read inside the Try,
    ''' so a failed conversion shows its message and leaves before anything is saved. The form then
    ''' stays unlocked.
    ''' </summary>
    Private Sub Gravar()
        Dim oRstEncomendasLight As New Class_RstEncomendasLight

        Try
            ' EditValue holds the customer code, which the displayed text also shows.
            oRstEncomendasLight.Cliente_Codigo = glueCliente.Properties.GetDisplayText(glueCliente.EditValue)
            oRstEncomendasLight.Cliente_Nome = txtCliente.Text
            oRstEncomendasLight.Data_Prevista_Entrega = dtpDataEntrega.EditValue
            oRstEncomendasLight.Data_Registo = dtpData.EditValue

            ' A blank discount leaves Desconto unset on the order object and puts the editor back
            ' to Nothing.
            If txtDesconto.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(txtDesconto.EditValue) Then
                txtDesconto.EditValue = Nothing
            Else
                oRstEncomendasLight.Desconto = txtDesconto.EditValue
            End If

            ' A blank external number is likewise left unset, and the editor is normalised to an
            ' empty string.
            If txtNumExterno.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(txtNumExterno.EditValue) Then
                txtNumExterno.EditValue = String.Empty
            Else
                oRstEncomendasLight.NumeroExterno = txtNumExterno.EditValue
            End If

            oRstEncomendasLight.Condicao_Pagamento = glueCondPag.EditValue
            oRstEncomendasLight.Moeda_Codigo = glueMoeda.EditValue
            ' An empty observation is saved as a fixed placeholder text instead of an empty value.
            If txtObs.Text = String.Empty Then
                oRstEncomendasLight.Observacao = "Sem Observações"
            Else
                oRstEncomendasLight.Observacao = txtObs.EditValue
            End If

            oRstEncomendasLight.Seccao = glueSeccao.EditValue
            oRstEncomendasLight.Exercicio = glueExercicio.EditValue
            oRstEncomendasLight.TipoDoc = glueTipoDoc.EditValue
            oRstEncomendasLight.Numero = txtNumero.EditValue

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' This call sits outside the Try, so an error raised while saving is not caught here and
        ' the locking below is skipped.
        oRstEncomendasLight.Grava(Nothing, Nothing)
        Call BloquearControlos()
        ' Rebinds the grid to a fresh data source so the saved order appears.
        gcEncomendas.DataSource = Class_RstEncomendasLight.gvDS()

    End Sub

    ''' <summary>
    ''' After a save every entry control is disabled and only the new-order button stays active.
    ''' Because the save button is now off, ValidaDadosPorGravar finds nothing pending.
    ''' </summary>
    Private Sub BloquearControlos()

        glueCliente.Enabled = False
        txtCliente.Enabled = False
        dtpData.Enabled = False
        dtpDataEntrega.Enabled = False
        txtDesconto.Enabled = False
        txtNumExterno.Enabled = False
        glueCondPag.Enabled = False
        glueMoeda.Enabled = False
        txtObs.Enabled = False
        glueSeccao.Enabled = False
        glueExercicio.Enabled = False
        glueTipoDoc.Enabled = False
        txtNumero.Enabled = False
        txtTipoDoc.Enabled = False
        btnNovaEnc.Enabled = True
        btnGuardarEnc.Enabled = False

    End Sub

    ''' <summary>
    ''' Only the section, fiscal year and document type lookups become editable, and the save button
    ''' turns on. All other entry controls stay disabled.
    ''' </summary>
    Private Sub DesbloquearControlos()

        glueCliente.Enabled = False
        txtCliente.Enabled = False
        dtpData.Enabled = False
        dtpDataEntrega.Enabled = False
        txtDesconto.Enabled = False
        txtNumExterno.Enabled = False
        glueCondPag.Enabled = False
        glueMoeda.Enabled = False
        txtObs.Enabled = False
        glueSeccao.Enabled = True
        glueExercicio.Enabled = True
        glueTipoDoc.Enabled = True
        txtNumero.Enabled = False
        txtTipoDoc.Enabled = False
        btnGuardarEnc.Enabled = True
        btnNovaEnc.Enabled = False

    End Sub

    ''' <summary>
    ''' Returns True when the save button is off, or when the user answers Yes to leaving without
    ''' saving. It returns False only when the user answers No.
    ''' </summary>
    Private Function ValidaDadosPorGravar() As Boolean

        ValidaDadosPorGravar = True

        If btnGuardarEnc.Enabled = True Then
            If MsgBox("Dados por gravar, deseja sair sem gravar?",
                 MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            Else
                ValidaDadosPorGravar = False
            End If
        End If

    End Function

    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure, showing one message and
    ''' returning False. Section, fiscal year, currency and dates are not checked.
    ''' </summary>
    Private Function ValidarCampos() As Boolean

        If glueTipoDoc.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(glueTipoDoc.EditValue) Then
            MsgBox("Selecione o tipo de documento primeiro.")
            Return False
        End If

        If txtNumero.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(txtNumero.EditValue) Then
            MsgBox("Insira um número para a encomenda atual.")
            Return False
        End If

        ' Catches the zero that Novo puts in the number field, which the blank check above lets
        ' through.
        If txtNumero.EditValue = 0 Then
            MsgBox("Insira um número de encomenda válido.")
            Return False
        End If

        ' EditValue here is the customer code, because that is the value member.
        If glueCliente.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(glueCliente.EditValue) Then
            MsgBox("Selecione um Cliente.")
            Return False
        End If

        ' The payment condition value is its code, not the description the user sees.
        If glueCondPag.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(glueCondPag.EditValue) Then
            MsgBox("Selecione uma condição de pagamento.")
            Return False
        End If

        Return True
    End Function

End Class

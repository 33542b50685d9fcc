' Event handlers and loaders for the order form. Header fields unlock in a chain: section, then
' exercise, then document type, then number, then client, then the remaining header fields and the
' lines grid. The chain runs through txts_TextChanged, where each case clears or enables the next
' control, and any value it changes raises that control's own case in turn. The record buttons,
' Leave and Enter all write a number into txtNumero and then call carregarDocumento, which passes
' the type and number to carregar and skips the number already held in item. Lookups are filled in
' CarregarGlues before the first carregar call.
Imports BETRACEDLL
Imports Eticadata.Repository
Imports Eticadata.BusinessLayer.Framework
Imports Eticadata.BusinessLayer
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Eticadata.ERP

Partial Public Class FormEncomendas
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' One handler serves every header editor and branches on the sender's name, which is read
    ''' late-bound. When a case writes a new value into a dependent editor, that editor raises
    ''' EditValueChanged again and its own case runs. So clearing the section clears the exercise,
    ''' that case clears the type and number, and the type case then disables the number.
    ''' </summary>
    Private Shadows Sub txts_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumero.EditValueChanged, glueEstados.EditValueChanged, txtEstado_Obs.EditValueChanged, glueCliente.EditValueChanged, glueTipoDoc.EditValueChanged, glueCondPag.EditValueChanged, txtCabObs.EditValueChanged, txtNumExterno.EditValueChanged, glueExercicio.EditValueChanged, txtDesconto.EditValueChanged, glueSeccao.EditValueChanged, glueMoeda.EditValueChanged
        If String.IsNullOrWhiteSpace(sender.name) Then Exit Sub
        Select Case sender.name
            Case glueSeccao.Name
                ' A Nothing value and a blank string both count as no section.
                If glueSeccao.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(glueSeccao.EditValue) Then
                    glueExercicio.Enabled = False
                    glueExercicio.EditValue = String.Empty
                Else
                    glueExercicio.Enabled = True
                End If
                controlaNavigation()
                controlaEdition()
            Case glueExercicio.Name
                ' Any change of exercise drops the chosen type and number, so a type or document
                ' from the previous exercise is never kept.
                glueTipoDoc.EditValue = String.Empty
                txtNumero.EditValue = String.Empty
                If glueExercicio.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(glueExercicio.EditValue) Then
                    glueTipoDoc.Enabled = False
                    glueTipoDoc.EditValue = String.Empty
                Else
                    glueTipoDoc.Enabled = True
                    If glueTipoDoc.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(glueTipoDoc.EditValue) Then glueTipoDoc.EditValue = String.Empty
                End If
                controlaNavigation()
                controlaEdition()
            Case glueTipoDoc.Name
                Dim codTipoDoc As String = String.Empty
                If glueTipoDoc.EditValue IsNot Nothing Then
                    codTipoDoc = If(String.IsNullOrWhiteSpace(glueTipoDoc.EditValue), String.Empty, glueTipoDoc.EditValue)
                    ' Resetting the number to 0 runs the number case below, which disables and
                    ' clears the client until a document number is known.
                    txtNumero.EditValue = 0
                Else
                    glueTipoDoc.EditValue = String.Empty
                End If
                If String.IsNullOrWhiteSpace(codTipoDoc) Then
                    txtNumero.Enabled = False
                Else
                    txtNumero.Enabled = True
                    ' Description and payment terms come from the ERP document type. If reading
                    ' them throws, both stay empty, so the header shows a blank description and
                    ' blank terms rather than an error.
                    Dim tmpTD As New Class_ERP.TipoDocumento(codTipoDoc)
                    Dim descTD As String = String.Empty
                    Dim condPagTD As String = String.Empty
                    Try
                        descTD = tmpTD.Descricao
                        condPagTD = tmpTD.CondPagamento
                    Catch ex As Exception
                    End Try
                    txtTipoDoc.Text = descTD
                    glueCondPag.EditValue = condPagTD
                    ' The currency is forced to "EUR" every time a type is chosen, overwriting
                    ' whatever was selected.
                    glueMoeda.EditValue = "EUR"
                    controlaNavigation()
                    controlaEdition()
                    ' Loads number 0 for the new type, the same call btnNovo_ItemClick makes.
                    carregar(codTipoDoc, 0)
                End If
            Case txtNumero.Name
                ' OrElse short-circuits, so a blank value never reaches the late-bound comparison
                ' with 0.
                If txtNumero.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(txtNumero.EditValue) OrElse txtNumero.EditValue = 0 Then
                    glueCliente.Enabled = False
                    glueCliente.EditValue = String.Empty
                Else
                    glueCliente.Enabled = True
                End If
            Case glueCliente.Name
                If glueCliente.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(glueCliente.EditValue) Then
                    dtpData.Enabled = False
                    txtDesconto.Enabled = False
                    txtNumExterno.Enabled = False
                    glueCondPag.Enabled = False
                    glueMoeda.Enabled = False
                    txtCabObs.Enabled = False
                    glueEstados.Enabled = False
                    dtpEstado_Data.Enabled = False
                    txtEstado_Obs.Enabled = False
                    gcLinhas.Enabled = False
                Else
                    ' The client's own payment terms replace those taken from the document type
                    ' only when the client has non-blank terms.
                    Dim c As New Class_ERP.Cliente(glueCliente.EditValue)
                    If Not String.IsNullOrWhiteSpace(c.CondPagamento) Then
                        glueCondPag.EditValue = c.CondPagamento
                    End If
                    ' Choosing a client is what re-enables saving and the article picker
                    ' (BarButtonItem1) after btnNovo_ItemClick disabled the picker.
                    btnGuardar.Enabled = True
                    BarButtonItem1.Enabled = True
                    dtpData.Enabled = True
                    txtDesconto.Enabled = True
                    txtNumExterno.Enabled = True
                    glueCondPag.Enabled = True
                    glueMoeda.Enabled = True
                    txtCabObs.Enabled = True
                    glueEstados.Enabled = True
                    dtpEstado_Data.Enabled = True
                    txtEstado_Obs.Enabled = True
                    gcLinhas.Enabled = True
                End If
                ' The name is looked up again for both branches. A blank or unknown client makes
                ' the lookup throw, which leaves the name box empty.
                Dim clie_nome As String = String.Empty
                Try
                    clie_nome = New Class_ERP.Cliente(glueCliente.EditValue).Nome
                Catch ex As Exception
                End Try
                txtCliente.Text = clie_nome
            ' Changing the discount recomputes every line first and the document totals
            ' afterwards, because the totals are built from the line values.
            Case txtDesconto.Name
                For rr As Integer = 0 To gc_gvLinhas.RowCount - 1
                    calculaTotaisLinha(rr)
                Next
                calculaTotais()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Both date editors are wired here, but only a real change to dtpData, compared against its
    ''' previous value, enables saving.
    ''' </summary>
    Private Sub dtpData_EditValueChanged(sender As DevExpress.XtraEditors.DateEdit, e As EventArgs) Handles dtpData.EditValueChanged, dtpEstado_Data.EditValueChanged
        If sender.Name = dtpData.Name Then
            If Not dtpData.OldEditValue = dtpData.EditValue Then
                btnGuardar.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving the number box and pressing Enter in it both go through carregarDocumento, so typed
    ''' numbers load the same way.
    ''' </summary>
    Private Sub txtNumero_Leave(sender As Object, e As EventArgs) Handles txtNumero.Leave
        carregarDocumento()
    End Sub

    Private Sub txtNumero_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNumero.KeyDown
        If e.KeyCode = Keys.Enter Then
            carregarDocumento()
        End If
    End Sub

    ''' <summary>
    ''' Loading needs a non-blank document type, otherwise it returns silently. Text that is not a
    ''' number becomes 0, so "abc" loads number 0 unless item already holds 0. Asking for the number
    ''' item already has does nothing, which stops a repeated Leave or Enter from reloading the same
    ''' record.
    ''' </summary>
    Private Sub carregarDocumento()
        Dim tipoDoc As String = String.Empty
        Try
            tipoDoc = glueTipoDoc.EditValue
            If String.IsNullOrWhiteSpace(tipoDoc) Then Throw New Exception
        Catch ex As Exception
            Exit Sub
        End Try
        Dim numero As Integer = 0
        Try
            numero = CInt(txtNumero.Text)
        Catch ex As Exception
        End Try
        Dim exe As String = glueExercicio.EditValue
        If item.Numero = numero Then Exit Sub
        ' Negative numbers are ignored.
        If numero >= 0 Then
            carregar(tipoDoc, numero)
        End If
    End Sub

    ''' <summary>
    ''' Lookups are bound before the first carregar call, so the editors already have data sources
    ''' when a document's values are written into them.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        CarregarGlues()
        carregar("", 0)
        CarregarLinhas()
    End Sub
    Sub New(codigo As String)

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Every lookup editor is refilled from the ERP. The refresh button reuses this after the form
    ''' is open.
    ''' </summary>
    Private Sub CarregarGlues()

        CarregarGlueSeccao()
        CarregarGlueExercicio()
        CarregarGlueTipoDoc()
        CarregarEstados()
        CarregarGlueCliente()
        CarregarGlueCondPag()
        CarregarGlueMoeda()
    End Sub

    Private Sub FormEncomendas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarLista()
    End Sub

    Private Sub btnRefreshCombos_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnRefreshCombos.ItemClick
        CarregarGlues()
    End Sub

    Private Shadows Sub FormEncomendas_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        ' Sends this instance's hash code and new caption to FormRst0Principal.RenomearSeparador,
        ' so the label that goes with this form follows its title.
        FormRst0Principal.RenomearSeparador(Me.GetHashCode(), Me.Text)
    End Sub

    Private Sub FormEncomendas_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close, including one started by the MDI parent, goes ahead only if nothing is
        ' pending or the user agrees to discard.
        If Not validaDadosPorGravar() Then
            ' Cancelling the close keeps the form open with its unsaved data.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' From number 0 this jumps to number 1. From any number above 1 it asks GetDocAnterior for the
    ''' previous number in this type and exercise. At number 1 or below 0 it does nothing.
    ''' </summary>
    Private Sub btnAnterior_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAnterior.ItemClick
        Dim tipoDoc As String = String.Empty
        Try
            tipoDoc = glueTipoDoc.EditValue
            If String.IsNullOrWhiteSpace(tipoDoc) Then Throw New Exception
        Catch ex As Exception
            Exit Sub
        End Try
        Dim exe As String = glueExercicio.EditValue
        Dim numero As Integer = 0
        Try
            numero = CInt(txtNumero.Text)
        Catch ex As Exception
        End Try
        If numero = 0 Then
            txtNumero.EditValue = 1
        ElseIf numero > 1 Then
            txtNumero.EditValue = Class_RstEncomenda.GetDocAnterior(tipoDoc, exe, numero)
        Else
            Exit Sub
        End If
        carregarDocumento()
    End Sub

    ''' <summary>
    ''' Moves forward only while the current number is below the next free number minus one. With
    ''' free number 8, it moves from 6 but not from 7.
    ''' </summary>
    Private Sub btnSeguinte_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSeguinte.ItemClick
        Dim tipoDoc As String = String.Empty
        Try
            tipoDoc = glueTipoDoc.EditValue
            If String.IsNullOrWhiteSpace(tipoDoc) Then Throw New Exception
        Catch ex As Exception
            Exit Sub
        End Try
        Dim exe As String = glueExercicio.EditValue
        Dim ind As Integer = 0
        Try
            ' The free number is computed from the section, exercise and type stored in item, not
            ' from the combos. If the call fails, ind stays 0 and no move happens.
            ind = encomenda.getNumeroLivre(item.Seccao, item.Exercicio, item.TipoDoc)
        Catch ex As Exception

        End Try
        Dim numero As Integer = 0
        Try
            numero = CInt(txtNumero.Text)
        Catch ex As Exception
        End Try
        If numero < (ind - 1) Then
            txtNumero.EditValue = Class_RstEncomenda.GetDocSeguinte(tipoDoc, exe, numero)
            carregarDocumento()
        End If
    End Sub

    Private Sub btnPrimeiro_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPrimeiro.ItemClick
        Dim tipoDoc As String = String.Empty
        Try
            tipoDoc = glueTipoDoc.EditValue
            If String.IsNullOrWhiteSpace(tipoDoc) Then Throw New Exception
        Catch ex As Exception
            Exit Sub
        End Try
        ' Going to the first record is skipped when the number is already 1, which avoids a
        ' pointless reload.
        If Not txtNumero.EditValue = 1 Then
            txtNumero.EditValue = 1
            carregarDocumento()
        End If
    End Sub

    Private Sub btnUltimo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnUltimo.ItemClick
        Dim tipoDoc As String = String.Empty
        Try
            tipoDoc = glueTipoDoc.EditValue
            If String.IsNullOrWhiteSpace(tipoDoc) Then Throw New Exception
        Catch ex As Exception
            Exit Sub
        End Try
        Dim exe As String = glueExercicio.EditValue
        ' A result of 0 from GetUltimoDoc leaves the form unchanged.
        Dim numero As Integer = Class_RstEncomenda.GetUltimoDoc(tipoDoc, exe)
        If numero = 0 Then
            Exit Sub
        End If
        txtNumero.EditValue = numero
        carregarDocumento()
    End Sub

    Private Sub btnNovo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnNovo.ItemClick
        ' A new document needs a type and the user's agreement about pending data.
        If glueTipoDoc.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(glueTipoDoc.EditValue) Then
            MsgBox("Selecione o tipo de documento primeiro.")
            Exit Sub
        End If
        If Not validaDadosPorGravar() Then Exit Sub
        Dim tipoDoc As String = glueTipoDoc.EditValue
        Dim exe As String = glueExercicio.EditValue
        ' The reset continues only when GetPrimeiroDoc returns a non-zero number for this type and
        ' exercise.
        Dim numero As Integer = Class_RstEncomenda.GetPrimeiroDoc(tipoDoc, exe)
        If numero = 0 Then
            Exit Sub
        End If
        carregar(tipoDoc, 0)
        ' The article picker stays disabled until a client is chosen again, through the client
        ' case of txts_TextChanged.
        BarButtonItem1.Enabled = False
    End Sub

    Private Sub btnGuardar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGuardar.ItemClick
        ' Saving is allowed only when the selected exercise equals the code of the active exercise
        ' in the shared ERP application object.
        If glueExercicio.EditValue = Class_RstGlobais.myEtiApp.ActiveExercicio.Codigo Then
            gravar()
        Else
            MsgBox("Não pode criar uma encomenda fora do exercicio em que se encontra.")
        End If
    End Sub

    ''' <summary>
    ''' Opens the article picker modally. Only an OK result replaces item.Modelos and then updates
    ''' the grid lines and the per-player information.
    ''' </summary>
    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Dim f As New FormArtigos
        f.ShowDialog()
        If f.Estado = DialogResult.OK Then
            item.Modelos = f.LstArtigos
            atualizaModelos()
            carregarInfoPorJogador()
        End If
        f.Dispose()
        f = Nothing
    End Sub

    ''' <summary>
    ''' The first pass adds up quantities per article code across all models. For example, A×2, A×3
    ''' and B×1 give A=5 and B=1.
    ''' </summary>
    Private Sub atualizaModelos()
        Dim tmp As New List(Of myTmpClass)
        For Each mod1 As encomenda.modelo In item.Modelos
            Dim tmp1 As myTmpClass = tmp.Find(Function(obj) obj.Codigo = mod1.Artigo_Codigo)
            If tmp1 Is Nothing Then
                tmp1 = New myTmpClass
                tmp1.Codigo = mod1.Artigo_Codigo
                tmp1.Qtd = mod1.Quantidade
                tmp.Add(tmp1)
            Else
                tmp1.Qtd += mod1.Quantidade
            End If
        Next
        ' The second pass gives each article's grid row the summed quantity, overwriting what the
        ' row held. An article with no row gets a new row with the summed quantity and a price of
        ' 0.01.
        For Each modelo As encomenda.modelo In item.Modelos
            Dim tmp1 As myTmpClass = tmp.Find(Function(obj) obj.Codigo = modelo.Artigo_Codigo)
            Dim found As Boolean = False
            For rr As Integer = 0 To gc_gvLinhas.DataRowCount - 1
                Dim cod As String = gc_gvLinhas.GetRowCellValue(rr, "col_artigo_codigo")
                If (cod = modelo.Artigo_Codigo) Then
                    gc_gvLinhas.SetRowCellValue(rr, "col_quantidade", tmp1.Qtd)
                    found = True
                    Exit For
                End If
            Next
            If Not found Then
                ' The article column gets its code editor before the row is added, so the new
                ' row's code cell uses that editor.
                gc_gvLinhas.Columns("col_artigo_codigo").ColumnEdit = repositoryArtigo(repositoryTipe.CODIGO)
                gc_gvLinhas.AddNewRow()
                ' The row handle is taken from the data-row count, which is the position of the
                ' row just appended.
                Dim rowHandle As Integer = gc_gvLinhas.GetRowHandle(gc_gvLinhas.DataRowCount)
                gc_gvLinhas.SetRowCellValue(rowHandle, "col_artigo_codigo", tmp1.Codigo)
                gc_gvLinhas.SetRowCellValue(rowHandle, "col_quantidade", tmp1.Qtd)
                gc_gvLinhas.SetRowCellValue(rowHandle, "col_preco", 0.01)
                ' Commits the new row to the grid's data source. The Boolean result is not acted
                ' on.
                If gc_gvLinhas.UpdateCurrentRow Then
                End If
            End If
        Next
    End Sub

    Private Sub btnFechar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnFechar.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds an empty list table only to define the grid's columns, then sets captions, order and
    ''' "contains" filtering. The inactive column becomes Boolean and is hidden, shown with a check
    ''' editor.
    ''' </summary>
    Private Sub CarregarViewLista()
        gc_gvLista.Columns.Clear()
        Dim tmp As New DataTable

        tmp.Columns.Add("col_codigo")
        tmp.Columns.Add("col_descricao")
        tmp.Columns.Add("col_inativo")
        ' The type can be changed after the column is added because the table has no rows yet.
        ' Index 2 is col_inativo, given the order of the Add calls.
        tmp.Columns(2).DataType = System.Type.GetType("System.Boolean")
        tmp.Columns.Add("col_equipa_codigo")
        tmp.Columns.Add("col_equipa_desc")

        Me.gcLista.DataSource = tmp

        Dim aColumnGrid As DevExpress.XtraGrid.Columns.GridColumn
        aColumnGrid = Me.gc_gvLista.Columns("col_codigo")
        aColumnGrid.Caption = "Código"
        aColumnGrid.VisibleIndex = 0
        aColumnGrid.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        aColumnGrid = Me.gc_gvLista.Columns("col_descricao")
        aColumnGrid.Caption = "Descrição"
        aColumnGrid.VisibleIndex = 1
        aColumnGrid.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        aColumnGrid = Me.gc_gvLista.Columns("col_inativo")
        aColumnGrid.Caption = "Inativo"
        aColumnGrid.ColumnEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        aColumnGrid.Visible = False

        aColumnGrid = Me.gc_gvLista.Columns("col_equipa_codigo")
        aColumnGrid.Caption = "Código Equipa"
        aColumnGrid.VisibleIndex = 2
        aColumnGrid.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        aColumnGrid = Me.gc_gvLista.Columns("col_equipa_desc")
        aColumnGrid.Caption = "Nome Equipa"
        aColumnGrid.VisibleIndex = 3
        aColumnGrid.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

    End Sub

    Private Sub CarregarLista()
    End Sub

    Private Sub gc_gvLista_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles gc_gvLista.RowCellClick
    End Sub

    Private Sub gc_gvLista_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gc_gvLista.RowStyle
    End Sub


    ''' <summary>
    ''' The section popup view gets fixed code and description columns, bound by field name.
    ''' </summary>
    Private Sub CarregarGluevSeccao()
        gluevSeccao.Columns.Clear()
        Dim aColumnGrid As DevExpress.XtraGrid.Columns.GridColumn
        aColumnGrid = gluevSeccao.Columns.AddField("col_codigo")
        aColumnGrid.Caption = "Código"
        aColumnGrid.VisibleIndex = 0
        aColumnGrid.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        aColumnGrid = gluevSeccao.Columns.AddField("col_descricao")
        aColumnGrid.Caption = "Descrição"
        aColumnGrid.VisibleIndex = 1
        aColumnGrid.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
    End Sub

    ''' <summary>
    ''' The view's columns are rebuilt first. The ERP list is then renamed to match the view's field
    ''' names before binding.
    ''' </summary>
    Private Sub CarregarGlueSeccao()

        CarregarGluevSeccao()

        Dim tmp As DataTable = New DataTable
        tmp = Class_ERP.Seccao.getLista()
        ' Without these renames the view columns, which look for col_codigo and col_descricao,
        ' would show nothing. This relies on the ERP list returning code then description.
        tmp.Columns(0).ColumnName = "col_codigo"
        tmp.Columns(1).ColumnName = "col_descricao"

        glueSeccao.Properties.DataSource = New BindingSource(tmp, Nothing)
        ' The code is both shown and stored as the value, so EditValue holds the section code that
        ' txts_TextChanged tests.
        glueSeccao.Properties.DisplayMember = "col_codigo"
        glueSeccao.Properties.ValueMember = "col_codigo"
        gluevSeccao.BestFitColumns()

        glueSeccao.Refresh()
    End Sub

    Private Sub CarregarGluevExercicio()
        gluevExercicio.Columns.Clear()
        Dim aColumnGrid As DevExpress.XtraGrid.Columns.GridColumn
        aColumnGrid = gluevExercicio.Columns.AddField("col_codigo")
        aColumnGrid.Caption = "Código"
        aColumnGrid.VisibleIndex = 0
        aColumnGrid.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
    End Sub
    ''' <summary>
    ''' Same pattern as the section lookup, but the exercise list has only a code column. Its code
    ''' is the value compared with the active exercise in btnGuardar_ItemClick.
    ''' </summary>
    Private Sub CarregarGlueExercicio()

        CarregarGluevExercicio()

        Dim tmp As DataTable = New DataTable
        tmp = Class_ERP.Exercicio.getLista()
        ' Only the first column is renamed, so only the code is bound to the view.
        tmp.Columns(0).ColumnName = "col_codigo"

        glueExercicio.Properties.DataSource = New BindingSource(tmp, Nothing)
        glueExercicio.Properties.DisplayMember = "col_codigo"
        glueExercicio.Properties.ValueMember = "col_codigo"
        gluevExercicio.BestFitColumns()

        glueExercicio.Refresh()
    End Sub

End Class

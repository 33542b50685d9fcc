' Maintains the list of sections. A grid is loaded from Class_RstSeccao.getViewGestor, a lookup
' offers order numbers, and editors hold code, description, order, production/external flags and
' inactive. Selecting a grid row copies its values into the editors. btnAdicionar validates them,
' generates a code when none is present, updates the matching grid row or appends a new one,
' shifts later orders, and writes through gravar. Each gravar call uses its own connection and
' transaction. btnGuardar.Enabled doubles as an unsaved-changes flag checked on closing and as the
' success signal read back after gravar.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid

Public Class FormSeccoes
    ''' <summary>
    ''' Set from whether the code editor is blank in btnAdicionar, and by grid focus changes and
    ''' Limpar; only btnAdicionar reads it.
    ''' </summary>
    Dim sectionSaved As Boolean = False

    ''' <summary>
    ''' The grid must be loaded before the editors are cleared; clearing leaves both flags
    ''' unchecked, so their CheckedChanged handlers do nothing.
    ''' </summary>
    Private Sub FormSeccoes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarSeccoes()
        carregarOrdem()
        limparForm()
    End Sub

    Private Sub carregarOrdem()
        glueOrdem.Properties.DataSource = Class_RstSeccao.getOrdem
        ' Value and display members are the same column, so EditValue is the order number itself,
        ' which btnAdicionar parses.
        glueOrdem.Properties.ValueMember = "intOrdem"
        glueOrdem.Properties.DisplayMember = "intOrdem"
        glueOrdem.Properties.PopulateViewColumns()
        gluevOrdem.Columns("intOrdem").Caption = "Ordem"

    End Sub

#Region " Carregar Secções "

    Private Sub CarregarSeccoes()
        ' Every call reloads from the database, discarding grid edits not yet written.
        gcSeccoes.DataSource = Class_RstSeccao.getViewGestor()
        AlterarNomeColunas()
        gc_gvSeccoes.Columns("col_eliminado").Visible = True
        ' The inactive column ends hidden, but RowStyle and the edit code still read its value.
        gc_gvSeccoes.Columns("col_eliminado").Visible = False
        ' Sorting by order means row handles follow order, not the DataTable's row positions.
        gc_gvSeccoes.Columns("col_ordem").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
        gc_gvSeccoes.BestFitColumns()
        gc_gvSeccoes.FocusedRowHandle = GridControl.InvalidRowHandle
        ' Comes after the data source change, so a freshly loaded grid counts as saved even if
        ' reload events enabled the button.
        btnGuardar.Enabled = False

    End Sub

#End Region
#Region " Alterar Nomes de Colunas "

    Private Sub AlterarNomeColunas()
        gc_gvSeccoes.Columns("col_codigo").Caption = "Código"
        gc_gvSeccoes.Columns("col_descricao").Caption = "Descrição"
        gc_gvSeccoes.Columns("col_ordem").Caption = "Ordem"
        gc_gvSeccoes.Columns("col_producao").Caption = "Produção"
        gc_gvSeccoes.Columns("col_Externo").Caption = "Externo"
        gc_gvSeccoes.Columns("col_eliminado").Caption = "Inativo"
    End Sub

#End Region

    Private Sub btnGuardar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGuardar.ItemClick


    End Sub

    ''' <summary>
    ''' Builds a Class_RstSeccao from the arguments and calls its gravar inside a new transaction.
    ''' On success it commits and disables btnGuardar. On a false result or exception it shows a
    ''' message, rolls back and leaves btnGuardar as it was, so callers can read the outcome from
    ''' the button.
    ''' </summary>
    Private Sub gravar(ByVal cod As String, ByVal desc As String, ByVal ordem As Integer, ByVal producao As Boolean, ByVal externo As Boolean, ByVal eliminado As String)

        Dim savedInDB As Boolean = False
        Dim m_secao As New Class_RstSeccao
        Dim cn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        ' Opening happens outside the Try, so a connection failure is not caught here and reaches
        ' the caller.
        cn.Open()
        cmd.Connection = cn
        Dim tran As SqlClient.SqlTransaction
        tran = cn.BeginTransaction

        Try
            m_secao.Codigo = cod
            m_secao.Descricao = desc
            m_secao.Ordem = ordem
            m_secao.Producao = producao
            m_secao.Externo = externo
            m_secao.Eliminado = eliminado

            If Not m_secao.gravar(cn, tran) Then
                ' Turns a false result into the same rollback path as a thrown error.
                Throw New System.Exception
            End If

            tran.Commit()
            savedInDB = True

        Catch ex As Exception
            MsgBox("Erro ao gravar secção.", vbCritical)
            tran.Rollback()
        Finally
            cn.Close()
            cmd = Nothing
            tran = Nothing
            cn = Nothing
        End Try

        If savedInDB Then
            btnGuardar.Enabled = False
        End If

    End Sub

    Private Sub btnFechar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnFechar.ItemClick
        Me.Close()
    End Sub

    Private Sub chkProducao_CheckedChanged(sender As Object, e As EventArgs) Handles chkProducao.CheckedChanged

        ' Checking one flag unchecks the other. Unchecking leaves the other alone, so both can end
        ' unchecked, which btnAdicionar rejects.
        If chkProducao.Checked Then
            chkExterno.Checked = False
            chkProducao.Checked = True
        End If
    End Sub

    Private Sub chkExterno_CheckedChanged(sender As Object, e As EventArgs) Handles chkExterno.CheckedChanged

        If chkExterno.Checked Then
            chkProducao.Checked = False
            chkExterno.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' The grid is reloaded first so the count reflects the database. Example: 7 rows with external
    ''' checked gives "E-8". With a blank description or neither flag, the code stays empty.
    ''' </summary>
    Private Sub GerarCodigo()
        Dim cod As String = ""
        Dim desc As String = txtDescricao.EditValue
        Dim producao As Boolean = chkProducao.Checked
        Dim externo As Boolean = chkExterno.Checked

        CarregarSeccoes()

        If Not String.IsNullOrWhiteSpace(desc) And (producao Or externo) Then

            If externo Then
                cod &= "E-"
            Else
                cod &= "P-"
            End If

            ' RowCount includes inactive rows because they are only coloured, not filtered.
            cod &= gc_gvSeccoes.RowCount + 1
        End If
        txtCodigo.EditValue = cod

    End Sub


    ''' <summary>
    ''' Flow: capture the editors, generate a code for a new entry, reload, then validate. Next,
    ''' update the grid row with the same code or append a new row and shift orders, then save.
    ''' Failed checks paint the control LightCoral; only the order check exits explicitly.
    ''' </summary>
    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click

        Dim cod, descricao As String
        Dim ordem As Integer
        Dim producao, externo, eliminado, modified, temOrdem As Boolean
        Dim itemDataSource As DataTable
        Dim newListItem As DataRow
        Dim linesInsertedByGcCode As Integer
        'get info from form
        cod = txtCodigo.EditValue
        descricao = txtDescricao.EditValue
        producao = chkProducao.Checked
        externo = chkExterno.Checked
        eliminado = chkEliminado.Checked
        ' limparForm sets the order to "", so TryParse fails until an order is picked.
        temOrdem = Integer.TryParse(Convert.ToString(glueOrdem.EditValue), ordem)

        ' The grid's source must be a DataTable. The new row is created up front and replaced if a
        ' matching code is found.
        itemDataSource = gcSeccoes.DataSource
        newListItem = itemDataSource.NewRow
        modified = False

        'check if section is new
        If String.IsNullOrWhiteSpace(cod) Then
            sectionSaved = False
        Else
            sectionSaved = True
        End If

        If Not sectionSaved Then
            'calculate and put code on form
            GerarCodigo()
            ' Stays empty if GerarCodigo's conditions are not met, and the append below then uses
            ' an empty code.
            cod = txtCodigo.EditValue
        End If

        'carrega Seccoes from Db
        CarregarSeccoes()

        If String.IsNullOrWhiteSpace(descricao) Then

            'Pinta descricao de vermelho
            txtDescricao.BackColor = Color.LightCoral

        Else
            'Resets txtDescricao original backcolor - bug: troca cor de fundo com dropdown menu aberto
            txtDescricao.ResetBackColor()
            If Not (producao Or externo) Then
                'Pinta producao as checks de vermelho
                chkExterno.BackColor = Color.LightCoral
                chkProducao.BackColor = Color.LightCoral
            Else

                'resets checks original backColor
                chkExterno.ResetBackColor()
                chkProducao.ResetBackColor()

                If Not temOrdem Then
                    glueOrdem.BackColor = Color.LightCoral
                    Exit Sub
                Else

                    glueOrdem.ResetBackColor()
                End If


                'se a secção já existir, atualiza-se

                linesInsertedByGcCode = gc_gvSeccoes.RowCount - 1
                ' Handles run in the view's sorted order; the first row whose code matches is
                ' taken.
                For line As Integer = 0 To linesInsertedByGcCode
                    Dim codSeccao As String = gc_gvSeccoes.GetRowCellValue(line, "col_codigo")
                    If codSeccao = cod Then
                        newListItem = gc_gvSeccoes.GetDataRow(line)
                        newListItem("col_codigo") = cod
                        newListItem("col_descricao") = descricao
                        newListItem("col_ordem") = ordem
                        newListItem("col_producao") = producao
                        newListItem("col_externo") = externo
                        newListItem("col_eliminado") = eliminado
                        modified = True
                        Exit For
                    End If
                Next

                'se a secção é nova
                If modified Then
                    ' Only marks the DataTable row unchanged; the database write is done by gravar
                    ' below.
                    newListItem.AcceptChanges()
                Else

                    newListItem("col_codigo") = cod
                    newListItem("col_descricao") = descricao
                    newListItem("col_ordem") = ordem
                    newListItem("col_producao") = producao
                    newListItem("col_externo") = externo
                    newListItem("col_eliminado") = eliminado
                    ' The new row is added before the shift, so atualizarOrdem sees it and skips
                    ' it by its code. Only new sections shift others; changing an existing
                    ' section's order does not.
                    itemDataSource.Rows.Add(newListItem)

                    'set ordem values of other lines on bd
                    Call atualizarOrdem(ordem, cod)
                End If
                ' Enabled before gravar so that, since gravar disables it only on success, a
                ' still-enabled button afterwards means the save failed. This must also follow
                ' atualizarOrdem, whose own gravar calls disable it.
                btnGuardar.Enabled = True
                gravar(cod, descricao, ordem, producao, externo, eliminado)
                ' On failure the editors are kept for another attempt.
                If btnGuardar.Enabled Then Exit Sub
                btnGuardar.Enabled = True
                'save ( and visible in controller grid  (also full db grid) )
                limparForm()
                gc_gvSeccoes.BestFitColumns()
                ' This reload disables btnGuardar again, so a successful save ends with the button
                ' off.
                CarregarSeccoes()

                sectionSaved = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Appends one order value, the lookup's row count plus one, to the lookup's DataTable in
    ''' memory only. Example: 5 values gives a new row with 6.
    ''' </summary>
    Private Sub atualizarGlueOrdem()

        Dim ordemCount As Integer
        Dim ordemDataSource As DataTable
        Dim newListItem As DataRow

        'getOrdem count
        ordemCount = gluevOrdem.RowCount + 1
        ordemDataSource = glueOrdem.Properties.DataSource
        newListItem = ordemDataSource.NewRow
        newListItem("intOrdem") = ordemCount

        ordemDataSource.Rows.Add(newListItem)


    End Sub

    ''' <summary>
    ''' Every other row whose order is at or above the new one moves down by one. If the new section
    ''' takes order 3, rows at 3 and 4 become 4 and 5, and rows at 1 and 2 stay. Each shifted row is
    ''' also saved to the database.
    ''' </summary>
    Private Sub atualizarOrdem(ByVal ordem As Integer, ByVal cod As String)

        Dim maxLinha As Integer

        maxLinha = gc_gvSeccoes.RowCount - 1

        ' Walks from the last handle to the first.
        For line As Integer = maxLinha To 0 Step -1
            Dim valor_ordem_iter As Integer
            Dim codigo_iterado As String
            codigo_iterado = gc_gvSeccoes.GetRowCellValue(line, "col_codigo")
            valor_ordem_iter = gc_gvSeccoes.GetRowCellValue(line, "col_ordem")

            If codigo_iterado <> cod And ordem <= valor_ordem_iter Then

                Dim new_valor As Integer = valor_ordem_iter + 1
                ' Each shifted row is written in its own transaction, so a later failure does not
                ' undo earlier shifts.
                gravar(codigo_iterado, gc_gvSeccoes.GetRowCellValue(line, "col_descricao"), new_valor, gc_gvSeccoes.GetRowCellValue(line, "col_producao"), gc_gvSeccoes.GetRowCellValue(line, "col_Externo"), gc_gvSeccoes.GetRowCellValue(line, "col_eliminado"))
                ' Keeps the grid matching what was just written.
                gc_gvSeccoes.SetRowCellValue(line, "col_ordem", new_valor)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Both flags end unchecked and the order is blank, so a following Add needs new choices.
    ''' </summary>
    Private Sub limparForm()

        txtCodigo.EditValue = ""
        txtDescricao.EditValue = ""
        glueOrdem.EditValue = ""
        chkExterno.Checked = False
        chkProducao.Checked = False
        chkEliminado.Checked = False

    End Sub

    ''' <summary>
    ''' Copies the focused row into the editors. The non-blank code then makes btnAdicionar update
    ''' that section instead of creating one.
    ''' </summary>
    Private Sub gc_gvMotivos_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gc_gvSeccoes.FocusedRowChanged
        Dim linha As Integer = e.FocusedRowHandle

        If Not gc_gvSeccoes.IsValidRowHandle(linha) Then
            ' The editors keep their contents when focus is lost.
            sectionSaved = False
        Else

            txtCodigo.EditValue = gc_gvSeccoes.GetRowCellValue(linha, "col_codigo")
            txtDescricao.EditValue = gc_gvSeccoes.GetRowCellValue(linha, "col_descricao")
            glueOrdem.EditValue = gc_gvSeccoes.GetRowCellValue(linha, "col_ordem")
            chkExterno.Checked = gc_gvSeccoes.GetRowCellValue(linha, "col_Externo")
            ' If a row has both flags set, checking chkProducao last clears chkExterno through its
            ' handler.
            chkProducao.Checked = gc_gvSeccoes.GetRowCellValue(linha, "col_producao")
            chkEliminado.Checked = gc_gvSeccoes.GetRowCellValue(linha, "col_eliminado")
            sectionSaved = True
        End If
    End Sub

    Private Sub btnLimpar_Click(sender As Object, e As EventArgs) Handles btnLimpar.Click
        limparForm()
        sectionSaved = False
        ' Clearing focus means the next Add generates a fresh code.
        gc_gvSeccoes.FocusedRowHandle = GridControl.InvalidRowHandle
    End Sub

    Private Sub gc_gvSeccoes_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gc_gvSeccoes.PopupMenuShowing
        ' Only row menus get entries; a blank or unreadable description leaves the menu unchanged
        ' and skips the button change below.
        If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then

            Dim itemName As String = String.Empty

            Try
                itemName = gc_gvSeccoes.GetRowCellDisplayText(gc_gvSeccoes.FocusedRowHandle, "col_descricao")

                If itemName = String.Empty Then
                    Throw New Exception
                End If
            Catch ex As Exception
                Exit Sub
            End Try

            Dim itemMenu As DevExpress.Utils.Menu.DXMenuHeaderItem
            itemMenu = New DevExpress.Utils.Menu.DXMenuHeaderItem
            itemMenu.Caption = "[" & itemName & "] "

            Dim MenuItem = New DevExpress.Utils.Menu.DXMenuItem("Eliminar", New EventHandler(AddressOf MenuContexto_EliminarLinha))
            ' The row handle is stored when the menu opens, and the delete handler uses it.
            MenuItem.Tag = gc_gvSeccoes.FocusedRowHandle

            MenuItem.BeginGroup = True

            CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(itemMenu)
            CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(MenuItem)
        End If

        ' Reached for every menu type unless a row menu exited above.
        btnGuardar.Enabled = True
    End Sub

    ''' <summary>
    ''' Marks the row inactive rather than removing it. The row stays in the grid and RowStyle
    ''' paints it LightCoral.
    ''' </summary>
    Private Sub MenuContexto_EliminarLinha(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim MenuItem As DevExpress.Utils.Menu.DXMenuItem
        Dim Linha As Integer

        MenuItem = CType(sender, DevExpress.Utils.Menu.DXMenuItem)
        Linha = MenuItem.Tag
        ' Marks the row in the grid's data and stores it through gravar.
        gc_gvSeccoes.SetRowCellValue(Linha, "col_eliminado", True)
        ' Enabled first so gravar's result shows in the button, as in btnAdicionar.
        btnGuardar.Enabled = True
        gravar(gc_gvSeccoes.GetRowCellValue(Linha, "col_codigo"), gc_gvSeccoes.GetRowCellValue(Linha, "col_descricao"), gc_gvSeccoes.GetRowCellValue(Linha, "col_ordem"), gc_gvSeccoes.GetRowCellValue(Linha, "col_producao"), gc_gvSeccoes.GetRowCellValue(Linha, "col_Externo"), True)
        gc_gvSeccoes.FocusedRowHandle = GridControl.InvalidRowHandle

    End Sub

    Private Sub gc_gvSeccoes_RowCountChanged(sender As System.Object, e As System.EventArgs) Handles gc_gvSeccoes.RowCountChanged
        btnGuardar.Enabled = True
    End Sub

    Private Sub glueOrdem_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles glueOrdem.ButtonClick

        ' Adds a slot only when there are as many order values as sections. Example: 6 and 6 adds
        ' 7; a second click sees 6 and 7 and adds nothing.
        If gc_gvSeccoes.RowCount = gluevOrdem.RowCount Then
            atualizarGlueOrdem()
        End If

    End Sub

    Private Sub gc_gvSeccoes_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gc_gvSeccoes.RowStyle
        ' Inactive rows are coloured, not hidden.
        If CBool(gc_gvSeccoes.GetRowCellValue(e.RowHandle, "col_eliminado")) Then
            e.Appearance.BackColor = Color.LightCoral
        End If

    End Sub

    Private Sub FormSeccoes_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' The button being enabled is taken as unsaved data; any answer other than Yes keeps the
        ' form open.
        If btnGuardar.Enabled = True Then
            If Not MsgBox("Dados por gravar, deseja sair sem gravar?", vbYesNo) = MsgBoxResult.Yes Then
                e.Cancel = True
            End If
        End If
    End Sub

#Region " Teclado TouchScreen "
    Private Sub txtDescricao_MouseUp(sender As Object, e As MouseEventArgs) Handles txtDescricao.MouseUp

        ' Runs on every mouse release over the description editor.
        BETRACEDLL.Class_RstGlobais.callTeclado(sender, False)
    End Sub
#End Region


End Class

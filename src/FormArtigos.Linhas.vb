' Manages the order-line grid of the article form. The user selects player, model and size rows in
' gc_gvTamanhos and copies them into a DataTable bound to gcLinhas, whose columns are then edited
' with lookup editors and filled in automatically. CarregarLinhas must run before
' AdicionarParaEncomenda, because the latter casts gcLinhas.DataSource back to the DataTable that
' CarregarViewLinhas creates. The field names of that table, such as col_modelo and col_tamanho,
' are shared by every handler here and by gravarArtigosERP. gravarArtigosERP turns each line into
' an article code and saves it through Class_ERP.Artigo. A row context menu on gc_gvTamanhos opens
' the player form for the focused row.
Imports BeTrace
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class FormArtigos
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Adds items only to row menus, and describes the focused row rather than reading hit
    ''' information for the row under the cursor.
    ''' </summary>
    Private Sub gc_gvTamanhos_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gc_gvTamanhos.PopupMenuShowing
        If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then

            Dim strCodJogador As String = String.Empty
            Try
                strCodJogador = gc_gvTamanhos.GetRowCellDisplayText(gc_gvTamanhos.FocusedRowHandle, "Código")
                ' An empty code is treated like a failed read: the Throw lands in the Catch, which
                ' exits, so no header or item is added when the focused row has no code.
                If strCodJogador = String.Empty Then
                    Throw New Exception
                End If
            Catch ex As Exception
                Exit Sub
            End Try

            Dim strNomeJogador As String = String.Empty
            ' The name is optional: if reading it fails, it stays empty and the header is still
            ' built, e.g. code "J12" with no name gives the caption "[J12] ".
            Try
                strNomeJogador = gc_gvTamanhos.GetRowCellDisplayText(gc_gvTamanhos.FocusedRowHandle, "Nome")
            Catch ex As Exception
            End Try

            'cricação de header
            Dim menuTitle As New DevExpress.Utils.Menu.DXMenuHeaderItem() With {
                .Caption = "[" & strCodJogador & "] " & strNomeJogador
            }

            'criação da opção de carregar formulário da ficha de consulta do jogador
            Dim itemCarregarClientes As New DevExpress.Utils.Menu.DXMenuItem("Carregar jogador", New EventHandler(AddressOf MenuContexto_CarregarJogador)) With {
                .Tag = strCodJogador,
                .BeginGroup = True
            }

            'adição das declarações à lista do menu de contexto
            e.Menu.Items.Add(menuTitle)
            ' The header goes first and then the action item; the item's Tag carries the player
            ' code to MenuContexto_CarregarJogador, and BeginGroup puts a separator above it.
            e.Menu.Items.Add(itemCarregarClientes)
        End If

    End Sub

    ''' <summary>
    ''' The sender is the DXMenuItem built in gc_gvTamanhos_PopupMenuShowing, so the Tag holds the
    ''' player code read there. The new form gets this form's MdiParent, so it opens in the same MDI
    ''' workspace rather than as a separate top-level window.
    ''' </summary>
    Private Sub MenuContexto_CarregarJogador(sender As Object, e As EventArgs)
        Dim item As DevExpress.Utils.Menu.DXMenuItem = sender

        Dim strcod As String = CType(item.Tag, String)
        Dim formJogadores As New FormJogadores(strcod, "")

        With formJogadores
            .MdiParent = Me.MdiParent
            .Show()
            .BringToFront()
        End With
    End Sub

    ''' <summary>
    ''' Applies only to columns whose field name starts with "Modelo_". A DBNull or blank value is
    ''' shown as "---". Only the displayed text changes and the cell value is left as it was.
    ''' </summary>
    Private Sub gc_gvTamanhos_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles gc_gvTamanhos.CustomColumnDisplayText
        If (e.Column.FieldName.StartsWith("Modelo_")) Then
            If (IsDBNull(e.Value) OrElse String.IsNullOrWhiteSpace(e.Value)) Then
                e.DisplayText = "---"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the old columns and then binds a new, empty table, so the grid recreates its columns
    ''' from this schema. Every call therefore discards any lines already entered.
    ''' </summary>
    Private Sub CarregarViewLinhas()
        gc_gvLinhas.Columns.Clear()

        Dim dt_linhas As New DataTable
        ' col_lin is added but hidden further down.
        dt_linhas.Columns.Add("col_lin", GetType(Integer))

        dt_linhas.Columns.Add("col_jogador_codigo", GetType(String))
        dt_linhas.Columns.Add("col_jogador_nome", GetType(String))
        dt_linhas.Columns.Add("col_jogador_nome_camisola", GetType(String))
        dt_linhas.Columns.Add("col_jogador_nr", GetType(String))
        ' The goalkeeper flag is Boolean. It is filled when a player is chosen and is read again
        ' when a family is chosen, to pick the model.
        dt_linhas.Columns.Add("col_jogador_gr", GetType(Boolean))

        dt_linhas.Columns.Add("col_familia", GetType(String))
        dt_linhas.Columns.Add("col_modelo", GetType(String))
        dt_linhas.Columns.Add("col_modelo_descricao", GetType(String))
        dt_linhas.Columns.Add("col_tamanho", GetType(String))
        dt_linhas.Columns.Add("col_quantidade", GetType(Integer))
        dt_linhas.Columns.Add("col_cor", GetType(String))
        dt_linhas.Columns.Add("col_cor_descricao", GetType(String))
        gcLinhas.DataSource = dt_linhas

        ' These lookups by field name work only because assigning the DataSource created one grid
        ' column for each DataTable column above.
        Dim col_lin As GridColumn = gc_gvLinhas.Columns("col_lin")
        col_lin.Visible = False

        Dim coljogador_codigo As GridColumn = gc_gvLinhas.Columns("col_jogador_codigo")
        coljogador_codigo.Caption = "Cód. Jogador"
        Dim coljogador_nome As GridColumn = gc_gvLinhas.Columns("col_jogador_nome")
        coljogador_nome.Caption = "Nome Jogador"
        Dim coljogador_nome_cam As GridColumn = gc_gvLinhas.Columns("col_jogador_nome_camisola")
        coljogador_nome_cam.Caption = "Nome Camisola"
        Dim coljogador_nr As GridColumn = gc_gvLinhas.Columns("col_jogador_nr")
        coljogador_nr.Caption = "Nº Jogador"
        Dim colgr As GridColumn = gc_gvLinhas.Columns("col_jogador_gr")
        colgr.Caption = "GR"

        Dim colFamilia As GridColumn = gc_gvLinhas.Columns("col_familia")
        colFamilia.Caption = "Familia"
        ' Family, model description, colour and size are hidden but still hold values. The
        ' duplicate check and gravarArtigosERP read them from the row.
        colFamilia.Visible = False
        Dim colModelo As GridColumn = gc_gvLinhas.Columns("col_modelo")
        colModelo.Caption = "Modelo"
        Dim colModeloDesc As GridColumn = gc_gvLinhas.Columns("col_modelo_descricao")
        colModeloDesc.Caption = "Modelo Desc."
        colModeloDesc.Visible = False
        Dim colCor As GridColumn = gc_gvLinhas.Columns("col_cor")
        colCor.Caption = "Cor"
        colCor.Visible = False
        Dim colCorDesc As GridColumn = gc_gvLinhas.Columns("col_cor_descricao")
        colCorDesc.Caption = "Cor Desc."
        Dim colTamanho As GridColumn = gc_gvLinhas.Columns("col_tamanho")
        colTamanho.Caption = "Tamanho"
        colTamanho.Visible = False
        Dim colQuantidade As GridColumn = gc_gvLinhas.Columns("col_quantidade")
        colQuantidade.Caption = "Qtd."
        ' The "n0" format shows whole numbers with group separators and no decimals, e.g. 1234 as
        ' "1,234" in a culture that uses commas.
        colQuantidade.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        colQuantidade.DisplayFormat.FormatString = "n0"

    End Sub

    ''' <summary>
    ''' BeginUpdate and EndUpdate stop the grid from repainting while columns are rebuilt. With an
    ''' empty table, BestFitColumns sizes columns by their captions.
    ''' </summary>
    Private Sub CarregarLinhas()
        gcLinhas.BeginUpdate()
        CarregarViewLinhas()
        gc_gvLinhas.BestFitColumns()
        gcLinhas.EndUpdate()
    End Sub

    ''' <summary>
    ''' Chooses an editor per cell when editing starts. A new lookup item is built each time, so its
    ''' data reflects the team and equipment selected at that moment. Columns other than these three
    ''' keep their default editors.
    ''' </summary>
    Private Sub gc_gvLinhas_CustomRowCellEditForEditing(sender As Object, e As CustomRowCellEditEventArgs) Handles gc_gvLinhas.CustomRowCellEditForEditing
        If e.Column Is gc_gvLinhas.Columns("col_jogador_codigo") Then
            'codigo do jogador
            Dim repoGridLookUp As New RepositoryItemGridLookUpEdit
            With repoGridLookUp
                ' The player list is filtered by the team selected in glueEquipa. The cell stores
                ' "Código" and shows "Nome", and the code is what gc_gvLinhas_CellValueChanged
                ' receives.
                .DataSource = Class_RstJogador.getView(glueEquipa.EditValue)
                .ValueMember = "Código"
                .DisplayMember = "Nome"
                .NullText = "Selecione um Jogador..."
                .ShowFooter = False
                .View.OptionsView.ShowIndicator = False
                .BestFitMode = BestFitMode.BestFitResizePopup
                .View.OptionsView.ColumnAutoWidth = False
                .View.OptionsView.EnableAppearanceEvenRow = True
                .View.OptionsView.ShowAutoFilterRow = True
                ' PopulateViewColumns builds the popup's columns from the fields of the DataSource
                ' just assigned.
                .PopulateViewColumns()
            End With
            e.RepositoryItem = repoGridLookUp
        ElseIf e.Column Is gc_gvLinhas.Columns("col_familia") Then
            'codigo da familia
            Dim repoGridLookUp As New RepositoryItemGridLookUpEdit
            With repoGridLookUp
                ' The family list is filtered by the equipment selected in glueEquipamento.
                .DataSource = Class_RstFamilia.getFamiliaPorEquipamento(glueEquipamento.EditValue)
                .ValueMember = "Código"
                .DisplayMember = "Descrição"
                .NullText = "Selecione uma Família..."
                .ShowFooter = False
                .View.OptionsView.ShowIndicator = False
                .BestFitMode = BestFitMode.BestFitResizePopup
                .View.OptionsView.ColumnAutoWidth = False
                .View.OptionsView.EnableAppearanceEvenRow = True
                .View.OptionsView.ShowAutoFilterRow = True
                .PopulateViewColumns()
            End With
            e.RepositoryItem = repoGridLookUp
        ElseIf e.Column Is gc_gvLinhas.Columns("col_tamanho") Then
            'codigo do tamanho
            Dim repoGridLookUp As New RepositoryItemGridLookUpEdit
            With repoGridLookUp
                ' The sizes depend on the row's family: the family gives a grid (grelha) through
                ' GetGrelha, and that grid gives the size list. Choose the family first so this
                ' cell has a value.
                Dim strfamilia As String = gc_gvLinhas.GetRowCellValue(e.RowHandle, "col_familia")
                Dim strgrelha As String = Class_RstFamilia.GetGrelha(strfamilia)
                .DataSource = Class_RstFamilia.getGrelhaTam(strgrelha)
                .ValueMember = "Código"
                .DisplayMember = "Descrição"
                .NullText = "Selecione um Tamanho..."
                .ShowFooter = False
                .View.OptionsView.ShowIndicator = False
                .BestFitMode = BestFitMode.BestFitResizePopup
                .View.OptionsView.ColumnAutoWidth = False
                .View.OptionsView.EnableAppearanceEvenRow = True
                .View.OptionsView.ShowAutoFilterRow = True
                .PopulateViewColumns()
            End With
            e.RepositoryItem = repoGridLookUp
        End If
    End Sub

    ''' <summary>
    ''' Fills dependent cells after a player or family edit. The SetRowCellValue calls raise this
    ''' event again for the target columns, but those match neither branch, so the work does not
    ''' repeat.
    ''' </summary>
    Private Sub gc_gvLinhas_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gc_gvLinhas.CellValueChanged
        If e.Column Is gc_gvLinhas.Columns("col_jogador_codigo") Then
            Dim codJogador As String = e.Value
            If (String.IsNullOrWhiteSpace(codJogador)) Then
                Exit Sub
            End If
            Dim jogador As New Class_RstJogador(codJogador)
            Dim nomeJogador As String = jogador.Nome
            Dim nomeCamisola As String = jogador.NomeCamisola
            Dim nrCamisola As String = jogador.Numero_Camisola
            ' The goalkeeper value is read as Decimal and written into the Boolean col_jogador_gr
            ' cell.
            Dim gr As Decimal = jogador.Guarda_Redes

            gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_jogador_nome", nomeJogador)
            gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_jogador_nome_camisola", nomeCamisola)
            gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_jogador_nr", nrCamisola)
            gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_jogador_gr", gr)

        ElseIf e.Column Is gc_gvLinhas.Columns("col_familia") Then
            'colocar modelo, cor e respetivas descrições
            Dim strFamilia As String = e.Value
            If (String.IsNullOrWhiteSpace(strFamilia)) Then
                Exit Sub
            End If

            ' The model is looked up from the selected equipment, the family value (strgrelha
            ' holds the same e.Value as strFamilia) and the goalkeeper flag of the row.
            Dim strEquipamento As String = glueEquipamento.EditValue
            Dim strgrelha As String = e.Value
            ' The flag comes from the player branch above, so choosing the player before the
            ' family gives this lookup the player's flag.
            Dim boolgr As Boolean = gc_gvLinhas.GetRowCellValue(e.RowHandle, "col_jogador_gr")
            Dim modelo As New Class_RstEquipamento.Modelo(strEquipamento, strgrelha, boolgr)
            gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_modelo", modelo.CodModelo)
            ' The model description comes from a separate Class_RstModelo load keyed on the model
            ' code. Colour and colour description come from the Modelo object itself.
            Dim rstModelo As New Class_RstModelo(modelo.CodModelo)
            gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_modelo_descricao", rstModelo.Descricao)
            gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_cor", modelo.Cor)
            gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_cor_descricao", modelo.Cor_Descricao)

        End If
    End Sub

    ''' <summary>
    ''' Setting NoAction suppresses the grid's default error message when row validation fails.
    ''' </summary>
    Private Sub gc_gvLinhas_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles gc_gvLinhas.InvalidRowException
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Returns True when every row saves. The first failed gravar stops the loop and returns False,
    ''' and an article with no data shows a message and returns False at once. Rows saved earlier
    ''' stay saved; e.g. with three rows, if row 2 fails, row 1 is kept, row 3 is never tried, and
    ''' the result is False. An empty grid returns True.
    ''' </summary>
    Private Function gravarArtigosERP() As Boolean
        Dim boolHouveErros As Boolean = True

        For y As Integer = 0 To gc_gvLinhas.RowCount - 1
            Dim newArtigo As New Class_ERP.Artigo
            With newArtigo
                Dim strModelo As String = gc_gvLinhas.GetRowCellValue(y, "col_modelo")
                Dim strCor As String = gc_gvLinhas.GetRowCellValue(y, "col_cor")
                Dim strTamanho As String = gc_gvLinhas.GetRowCellValue(y, "col_tamanho")

                ' The article code joins model, colour and size with dots, e.g. "M10", "AZ", "XL"
                ' gives "M10.AZ.XL". The description is uppercased, giving "M10 - COR AZ - TAMANHO
                ' XL".
                .Codigo = strModelo & "." & strCor & "." & strTamanho

                .Descricao = UCase(strModelo & " - Cor " & strCor & " - Tamanho " & strTamanho)

                ' Category, VAT code, sale unit and family are passed to getDadosArtigo together
                ' with the article code. A False result ends the whole save, not just this row.
                If Not Class_RstArtigo.getDadosArtigo(.Categoria, .IvaVenda_Codigo, .UnidadeVenda, .Familia, .Codigo) Then
                    MsgBox("Não foi possível encontrar artigo.", MsgBoxStyle.OkOnly, "ERP")
                    Return False
                End If

                'Reencontrar nome da categoria do artigo..
                'guarda na var_auxiliar a descrição da categoria do artigo a gravar..
                Dim lstCategoriasDv As DataView
                Dim varAuxiliar As String

                ' Searches the global category list for the row whose first column equals the
                ' article's category and keeps the second column as its description. The rows are
                ' read from the underlying table by the view's index.
                lstCategoriasDv = Class_RstGlobais.myEtiApp.Tabelas.Categorias.GetLstCategorias
                varAuxiliar = ""
                For Reg = 0 To lstCategoriasDv.Count - 1

                    If lstCategoriasDv.Table.Rows(Reg).Item(0) = newArtigo.Categoria Then
                        varAuxiliar = lstCategoriasDv.Table.Rows(Reg).Item(1).ToString()
                        Exit For
                    End If

                Next

            End With

            ' Saves with Nothing and four empty strings. The first failure clears the result and
            ' leaves the loop.
            If Not newArtigo.gravar(Nothing, "", "", "", "") Then
                boolHouveErros = False
                Exit For
            End If

        Next

        Return boolHouveErros

    End Function

    ''' <summary>
    ''' Copies every selected gc_gvTamanhos row into the line table with the quantity typed in
    ''' txtQtdStandart. A row whose player, family, size, model and colour already exist in a line
    ''' is not added again. It is collected for a closing message instead. Each processed source row
    ''' is unselected, and at the end the orders tab is shown.
    ''' </summary>
    Private Sub AdicionarParaEncomenda()
        Dim dictJogadores As New Dictionary(Of String, String)
        Dim boolJaExiste As Boolean = False
        Dim losjogadores_ja_existem As New List(Of String)

        ' GetSelectedRows returns row handles. Negative handles belong to group rows and are
        ' skipped below.
        Dim chosenRows As Integer() = gc_gvTamanhos.GetSelectedRows()
        For u As Integer = 0 To chosenRows.Length - 1
            Dim i As Integer = chosenRows(u)
            Dim rc As New FormEncomendas.encomenda.modelo


            If (i < 0) Then
                Continue For
            End If

            Dim str_jogador_codigo As String = gc_gvTamanhos.GetRowCellValue(i, "col_cod_jogador")
            Dim str_jogador_nome As String = gc_gvTamanhos.GetRowCellValue(i, "col_nome_jogador")
            Dim str_jogador_nome_camisola As String = gc_gvTamanhos.GetRowCellValue(i, "col_nome_camisola")
            ' A DBNull shirt number, size code or size description becomes an empty string. The
            ' other cells are assigned as read.
            Dim str_jogador_nr As String = If(IsDBNull(gc_gvTamanhos.GetRowCellValue(i, "col_num_camisola")),
                                              String.Empty, gc_gvTamanhos.GetRowCellValue(i, "col_num_camisola"))
            Dim bool_jogador_gr As Boolean = gc_gvTamanhos.GetRowCellValue(i, "col_gr")

            Dim str_familia As String = gc_gvTamanhos.GetRowCellValue(i, "col_cod_familia")
            Dim str_modelo As String = gc_gvTamanhos.GetRowCellValue(i, "col_cod_modelo")
            Dim str_modelo_descricao As String = gc_gvTamanhos.GetRowCellValue(i, "col_desc_modelo")
            Dim str_cor As String = gc_gvTamanhos.GetRowCellValue(i, "col_cod_cor")
            Dim str_cor_descricao As String = gc_gvTamanhos.GetRowCellValue(i, "col_desc_cor")
            Dim str_tamanho As String = If(IsDBNull(gc_gvTamanhos.GetRowCellValue(i, "col_cod_tamanho")), "",
                                           gc_gvTamanhos.GetRowCellValue(i, "col_cod_tamanho"))
            Dim str_tamanho_descricao As String = If(IsDBNull(gc_gvTamanhos.GetRowCellValue(i, "col_desc_tamanho")), "",
                                                     gc_gvTamanhos.GetRowCellValue(i, "col_desc_tamanho"))
            Dim int_quantidade As Integer = 0

            ' The quantity is checked inside the loop, but the box holds the same value for every
            ' row. An invalid, zero or negative quantity therefore exits on the first data row,
            ' before anything is added.
            Try
                int_quantidade = CInt(txtQtdStandart.EditValue)
                If int_quantidade <= 0 Then
                    Throw New Exception
                End If
            Catch ex As Exception
                MsgBox("Insira uma qtd. válida.", MsgBoxStyle.Exclamation, "CYBEZO")
                Exit Sub
            End Try

            ' The cast relies on CarregarViewLinhas having bound a DataTable. NewRow creates a
            ' detached row that joins the table only when Rows.Add is called.
            Dim dtLinhas As DataTable = gcLinhas.DataSource
            Dim dr As DataRow = dtLinhas.NewRow

            Dim boolLinhaExistente As Boolean = False
            ' A candidate matches an existing line only when all five keys are equal. E.g. the
            ' same player, family, model and colour with size "M" against "L" is still a new line.
            For lin As Integer = 0 To gc_gvLinhas.RowCount - 1
                Dim strLinha_jogador As String = gc_gvLinhas.GetRowCellValue(lin, "col_jogador_codigo")
                Dim strLinha_familia As String = gc_gvLinhas.GetRowCellValue(lin, "col_familia")
                Dim strLinha_tamanho As String = gc_gvLinhas.GetRowCellValue(lin, "col_tamanho")
                Dim strLinha_modelo As String = gc_gvLinhas.GetRowCellValue(lin, "col_modelo")
                Dim strLinha_cor As String = gc_gvLinhas.GetRowCellValue(lin, "col_cor")

                rc.Equipa_Codigo = glueEquipa.EditValue
                rc.Equipamento_Codigo = glueEquipamento.EditValue

                rc.Jogador_Codigo = str_jogador_codigo
                rc.Jogador_Nome = str_jogador_nome
                rc.Jogador_Nome_Camisola = str_jogador_nome_camisola
                rc.Jogador_Numero = str_jogador_nr
                rc.Jogador_GR = bool_jogador_gr

                rc.Modelo_Codigo = str_modelo
                rc.Modelo_Descricao = str_modelo_descricao
                rc.Modelo_Familia = str_familia
                rc.Modelo_Cor_Codigo = str_cor
                rc.Modelo_Cor_Descricao = str_cor_descricao

                rc.Tamanho_Codigo = str_tamanho
                rc.Tamanho_Descricao = str_tamanho_descricao

                ' The code is uppercased after joining, e.g. "m10", "az", "xl" gives "M10.AZ.XL".
                rc.Artigo_Codigo = UCase(rc.Modelo_Codigo & "." & rc.Modelo_Cor_Codigo & "." & rc.Tamanho_Codigo)

                If strLinha_jogador = str_jogador_codigo _
                    And strLinha_familia = str_familia _
                    And strLinha_tamanho = str_tamanho _
                    And strLinha_modelo = str_modelo _
                    And strLinha_cor = str_cor Then
                    'existe a linha
                    boolLinhaExistente = True

                    ' The message dictionary is keyed by player name, so each name is listed once,
                    ' with the family of its first duplicate. boolJaExiste is set and the scan
                    ' stops only when a name is newly added.
                    If Not dictJogadores.ContainsKey(str_jogador_nome) Then
                        dictJogadores.Add(str_jogador_nome, str_familia)
                        boolJaExiste = True
                        Exit For
                    End If


                End If
            Next

            ' An existing line keeps its quantity. No amount is added to it.
            If boolLinhaExistente Then
                'Não faz nada. A lógica aqui será não adicionar linhas de artigos repetidos.
            Else
                'Nova linha
                dr("col_jogador_codigo") = str_jogador_codigo
                dr("col_jogador_nome") = str_jogador_nome
                dr("col_jogador_nome_camisola") = str_jogador_nome_camisola
                dr("col_jogador_nr") = str_jogador_nr
                dr("col_jogador_gr") = bool_jogador_gr
                dr("col_familia") = str_familia
                dr("col_modelo") = str_modelo
                dr("col_cor") = str_cor
                dr("col_tamanho") = str_tamanho
                dr("col_quantidade") = int_quantidade
                dr("col_modelo_descricao") = str_modelo_descricao
                dr("col_cor_descricao") = str_cor_descricao

                'Line de adicionar à encomenda
                rc.Equipa_Codigo = glueEquipa.EditValue
                rc.Equipamento_Codigo = glueEquipamento.EditValue

                rc.Jogador_Codigo = str_jogador_codigo
                rc.Jogador_Nome = str_jogador_nome
                rc.Jogador_Nome_Camisola = str_jogador_nome_camisola
                rc.Jogador_Numero = str_jogador_nr
                rc.Jogador_GR = bool_jogador_gr

                rc.Modelo_Codigo = str_modelo
                rc.Modelo_Descricao = str_modelo_descricao
                rc.Modelo_Familia = str_familia
                rc.Modelo_Cor_Codigo = str_cor
                rc.Modelo_Cor_Descricao = str_cor_descricao

                rc.Tamanho_Codigo = str_tamanho
                rc.Tamanho_Descricao = str_tamanho_descricao

                rc.Quantidade = int_quantidade

                If Not losjogadores_ja_existem.Contains(str_jogador_codigo) Then
                    'adiciono informação sobre os jogadores selecionados para seleção automática na tabela de artigos!
                    losjogadores_ja_existem.Add(str_jogador_codigo)
                Else
                    losjogadores_ja_existem.Add(str_jogador_codigo)
                End If

                rc.Artigo_Codigo = UCase(rc.Modelo_Codigo & "." & rc.Modelo_Cor_Codigo & "." & rc.Tamanho_Codigo)

                ' Adding the row to the bound table makes it appear in gc_gvLinhas.
                dtLinhas.Rows.Add(dr)

            End If

            ' The source row is unselected whether or not it was added, so a second click does not
            ' process it again.
            gc_gvTamanhos.UnselectRow(i)
        Next

        ' Layout refresh and column sizing run once, after all selected rows are handled.
        gc_gvLinhas.LayoutChanged()
        gc_gvLinhas.BestFitColumns()

        ' Switches to the orders page so the new lines are visible.
        TabPane1.SelectedPage = tnpEncomendas

        If boolJaExiste Then
            Dim strMsg As String = String.Empty
            For Each s As KeyValuePair(Of String, String) In dictJogadores
                Dim strJog As String = s.Key
                Dim strFam As String = s.Value
                ' Each duplicate becomes "name,family;", e.g. two players give "Rui,F01;Ana,F02;".
                strMsg = strMsg & strJog & "," & strFam & ";"
            Next
            MsgBox("Alguns jogadores e tamanhos já existiam na lista da encomenda." & vbNewLine &
                    strMsg & vbNewLine &
                    "Edite para os valores que pretende selecionando o jogadores e alterando a sua quantidade.")
        End If
    End Sub

    ''' <summary>
    ''' The add button only delegates to AdicionarParaEncomenda.
    ''' </summary>
    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        AdicionarParaEncomenda()
    End Sub

End Class

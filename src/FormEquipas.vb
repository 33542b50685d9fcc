' Edits one team record through Class_RstEquipa and lets the user browse the other teams. carregar
' builds a record from a code and copies it into the editors, and gravar copies the editors back
' and saves. After a save, the team list, the navigation list and the record are reloaded. An
' enabled save button marks unsaved edits: edits enable it, loading disables it, and closing asks
' before discarding. While the user edits, the code is composed from abbreviation, season, gender
' and age group, and a name is suggested from the same parts. The players and equipment of the
' loaded team appear in two grids whose context menus and buttons open other MDI child forms.
Imports BETRACEDLL
Imports Eticadata.Movs
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Base

Public Class FormEquipas

  ''' <summary>
  ''' Record currently shown. carregar replaces it and gravar fills it from the editors.
  ''' txtCodigo_Leave compares its Codigo with the typed code.
  ''' </summary>
  Private item As New Class_RstEquipa
  ''' <summary>
  ''' Codes of the rows visible in the team list after its filter, in grid order. The four
  ''' navigation buttons move through it by position, and only CarregarGrelhaEquipas refills it.
  ''' </summary>
  Private lst_navigation As New List(Of String)
  ''' <summary>
  ''' Last name written by sugerirNome. While txtNome still equals it, the name may be replaced
  ''' again. carregar resets it, so a loaded non-empty name counts as typed by the user.
  ''' </summary>
  Private nomeSugerido As String

  ''' <summary>
  ''' Treats an enabled save button as unsaved data. Returns False only when there is unsaved data
  ''' and the user answers anything other than Yes.
  ''' </summary>
  Private Function validaDadosPorGravar() As Boolean
    ' Declaração de variáveis
    Dim resultado As Boolean = True

    If btnGuardar.Enabled Then
      If Not MsgBox("Dados por gravar, deseja sair sem gravar?", vbYesNo) = MsgBoxResult.Yes Then
        resultado = False
      End If
    End If

    Return resultado
  End Function

  ''' <summary>
  ''' Replaces the record with a Class_RstEquipa built from codigo and shows it. An empty code gives
  ''' the blank form used for a new team. txtCodigo is filled first because the TextChanged handlers
  ''' of txtNome and txtAbreviatura run trataBotaoGuardar, which checks the code.
  ''' </summary>
  Private Sub carregar(codigo As String)
    ' Declaração de variáveis
    item = New Class_RstEquipa(codigo)

    ' Preenchimento do form
    txtCodigo.EditValue = item.Codigo
    txtNome.EditValue = item.Nome
    nomeSugerido = Nothing
    txtAbreviatura.EditValue = item.Abreviatura
    glueGenero.EditValue = item.Genero
    glueEscalao.EditValue = item.Escalao
    txtEpoca.EditValue = item.Epoca
    chkInativo.Checked = item.Inativo

    '  Renomear separador
    If String.IsNullOrWhiteSpace(item.Codigo) Then
      Text = "EQUIPA"
    Else
      Text = "EQUIPA " & vbNewLine & "(" & item.Codigo & ")"
    End If

    ' Grelhas
    CarregarGrelhaJogadores()
    CarregarGrelhaEquipamentos()

    ' Filling the editors can enable the save button through the change handlers, so it is
    ' disabled last to mark the loaded record as unchanged.
    txtCodigo.Focus()
    btnGuardar.Enabled = False
  End Sub

  ''' <summary>
  ''' On success, the team and navigation lists are refreshed and the saved code is reloaded, which
  ''' also disables the save button. On failure, item.message is shown and the button stays enabled,
  ''' so the edits remain in the editors.
  ''' </summary>
  Private Sub gravar()
    Try
      ' Preencher objeto
      item.Codigo = txtCodigo.Text
      item.Nome = txtNome.Text
      item.Abreviatura = txtAbreviatura.Text
      item.Inativo = chkInativo.Checked
      item.Genero = glueGenero.EditValue
      item.Escalao = glueEscalao.EditValue
      item.Epoca = txtEpoca.Text

      ' Guardar dados
      If item.gravar Then
        btnGuardar.Enabled = False
        CarregarGrelhaEquipas()
        carregar(item.Codigo)
      Else
        Throw New Exception(item.message)
      End If
    Catch ex As Exception
      MsgBox("ERROR: " & ex.Message, MsgBoxStyle.Critical)
    End Try
  End Sub

  Public Sub New()

    ' Esta chamada é exigida pelo Windows Form Designer.
    InitializeComponent()

    ' Insira qualquer inicialização após a chamada InitializeComponent().
    carregar("")
  End Sub

  Public Sub New(codigo As String)

    ' Esta chamada é exigida pelo Windows Form Designer.
    InitializeComponent()

    ' Insira qualquer inicialização após a chamada InitializeComponent().
    carregar(codigo)
  End Sub

  ''' <summary>
  ''' DataRowCount counts only rows that pass the filter, so the navigation list holds active teams
  ''' in grid order, read from the first column.
  ''' </summary>
  Private Sub CarregarGrelhaEquipas()
    ' Declaração de variáveis
    gcLista.DataSource = Class_RstEquipa.getView
    ' Filtro
    gc_gvLista.ActiveFilterString = "[Inativo] = False"
    ' Ajustar colunas
    gc_gvLista.BestFitColumns()
    ' Preencher lista de seleção de navegação
    lst_navigation.Clear()
    For i = 0 To gc_gvLista.DataRowCount - 1
      lst_navigation.Add(CStr(gc_gvLista.GetRowCellValue(i, gc_gvLista.Columns(0))))
    Next
  End Sub

  ''' <summary>
  ''' Lists the players of the team in txtCodigo. For a new team the code is empty.
  ''' </summary>
  Private Sub CarregarGrelhaJogadores()
    ' Declaração de variáveis
    Dim equipa As String = txtCodigo.EditValue
    gcJogadores.DataSource = Class_RstJogador.getView(equipa)
    '' Filtro
    gc_gvJogadores.ActiveFilterString = "[Inativo] = False"
    ' Ajustar colunas
    gc_gvJogadores.BestFitColumns()
  End Sub

  Private Sub gc_gvJogadores_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gc_gvJogadores.RowStyle

  End Sub

  ''' <summary>
  ''' On a row menu, adds a header showing code and name, plus an item that opens that player. A
  ''' missing, empty or unreadable code leaves the standard menu unchanged. A name that cannot be
  ''' read is left out of the header. The code reaches the click handler through the item's Tag.
  ''' </summary>
  Private Sub gc_gvJogadores_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gc_gvJogadores.PopupMenuShowing
    ' Declaração de variáveis
    Dim c_item As Class_RstJogador


    If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then
      c_item = New Class_RstJogador

      ' Código
      Try
        c_item.Codigo = gc_gvJogadores.GetRowCellValue(e.HitInfo.RowHandle, "Código")
        If c_item.Codigo = String.Empty Then
          Throw New Exception
        End If
      Catch ex As Exception
        Exit Sub
      End Try

      Try
        c_item.Nome = gc_gvJogadores.GetRowCellValue(e.HitInfo.RowHandle, "Nome")
      Catch ex As Exception

      End Try

      Dim caption As New DXMenuHeaderItem
      caption.Caption = "[" & c_item.Codigo & "] " & c_item.Nome
      Dim viewMenuItem As New DXMenuItem("Carregar jogador", AddressOf MenuContexto_CarregarJogador)
      viewMenuItem.Tag = c_item.Codigo
      viewMenuItem.BeginGroup = True
      e.Menu.Items.Add(caption)
      e.Menu.Items.Add(viewMenuItem)
    End If

  End Sub

  ''' <summary>
  ''' Opens the player form for the code stored in Tag, as a child of the same MDI parent. The
  ''' second argument is empty here, whereas the add button passes the team code there.
  ''' </summary>
  Private Sub MenuContexto_CarregarJogador(ByVal sender As System.Object, ByVal e As EventArgs)
    Dim menu As DXMenuItem = CType(sender, DXMenuItem)
    Dim codigo As String = CType(menu.Tag, String)
    With New FormJogadores(codigo, "")
      .MdiParent = MdiParent
      .Show()
      .BringToFront()
    End With
  End Sub

  ''' <summary>
  ''' Follows the same pattern as CarregarGrelhaJogadores, for the team's equipment.
  ''' </summary>
  Private Sub CarregarGrelhaEquipamentos()
    ' Declaração de variáveis
    Dim equipa As String = txtCodigo.EditValue
    gcEquipamentos.DataSource = Class_RstEquipamento.getView(equipa)
    '' Filtro
    gc_gvEquipamentos.ActiveFilterString = "[Inativo] = False"
    ' Ajustar colunas
    gc_gvEquipamentos.BestFitColumns()
  End Sub

  ''' <summary>
  ''' Mirrors the player menu, using Descrição for the header.
  ''' </summary>
  Private Sub gc_gvEquipamentos_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gc_gvEquipamentos.PopupMenuShowing
    ' Declaração de variáveis
    Dim c_item As Class_RstEquipamento


    If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then
      c_item = New Class_RstEquipamento

      ' Código
      Try
        c_item.Codigo = gc_gvEquipamentos.GetRowCellValue(e.HitInfo.RowHandle, "Código")
        If c_item.Codigo = String.Empty Then
          Throw New Exception
        End If
      Catch ex As Exception
        Exit Sub
      End Try

      Try
        c_item.Descricao = gc_gvEquipamentos.GetRowCellValue(e.HitInfo.RowHandle, "Descrição")
      Catch ex As Exception

      End Try

      Dim caption As New DXMenuHeaderItem
      caption.Caption = "[" & c_item.Codigo & "] " & c_item.Descricao
      Dim viewMenuItem As New DXMenuItem("Carregar equipamento", AddressOf MenuContexto_CarregarEquipamento)
      viewMenuItem.Tag = c_item.Codigo
      viewMenuItem.BeginGroup = True
      e.Menu.Items.Add(caption)
      e.Menu.Items.Add(viewMenuItem)
    End If

  End Sub

  ''' <summary>
  ''' Opens the equipment form for the code in Tag, as a sibling MDI child.
  ''' </summary>
  Private Sub MenuContexto_CarregarEquipamento(ByVal sender As System.Object, ByVal e As EventArgs)
    Dim menu As DXMenuItem = CType(sender, DXMenuItem)
    Dim codigo As String = CType(menu.Tag, String)
    With New FormEquipamentos(codigo, "")
      .MdiParent = MdiParent
      .Show()
      .BringToFront()
    End With
  End Sub


  ''' <summary>
  ''' TratarGlue receives the 'Descrição' and 'Código' field names and a field map that includes
  ''' Inativo, which gluevGenero_RowStyle and glueGenero_EditValueChanging read. The filter hides
  ''' inactive genders from the drop-down list.
  ''' </summary>
  Private Sub carregarListaGenero()
    ' Declaração de objetos
    glueGenero.Properties.DataSource = Class_RstEquipa.getViewGenero
    Class_RstGlobais.TratarGlue(glueGenero, "Descrição", "Código", New Dictionary(Of String, String) From {
                                {"Código", "Código"},
                                {"Descrição", "Descrição"},
                                {"Inativo", "Inativo"}
                                })
    ' Filtro
    gluevGenero.ActiveFilterString = "[Inativo] = False"
  End Sub

  ''' <summary>
  ''' Binds the age-group lookup. No inactive filter or check applies to it.
  ''' </summary>
  Private Sub carregarListaEscalao()
    ' Declaração de objetos
    glueEscalao.Properties.DataSource = Class_RstEquipa.getViewEscalao
    Class_RstGlobais.TratarGlue(glueEscalao, "Escalão", "Código", New Dictionary(Of String, String) From {
                                {"Código", "Código"},
                                {"Escalão", "Descrição"}
                                })
  End Sub

  ''' <summary>
  ''' Joins abbreviation, season, gender and age group with no separator. Abbreviation and gender
  ''' are required; otherwise the code is cleared. For example, 'SUB', 'S1', 'M' and 'U15' give
  ''' 'SUBS1MU15'. With season and age group empty, the result is 'SUBM'.
  ''' </summary>
  Private Sub atualizarCodigo()

    If String.IsNullOrWhiteSpace(txtAbreviatura.EditValue) OrElse String.IsNullOrWhiteSpace(glueGenero.EditValue) Then
      txtCodigo.EditValue = String.Empty
    Else
      txtCodigo.EditValue = txtAbreviatura.EditValue & txtEpoca.EditValue & glueGenero.EditValue & glueEscalao.EditValue
    End If

  End Sub

  ''' <summary>
  ''' Only ever enables the button. It stays enabled until carregar runs or a save succeeds.
  ''' </summary>
  Private Sub trataBotaoGuardar()
    'Se campos obrigatórios preenchidos, ativar botão guardar
    If Not String.IsNullOrWhiteSpace(txtCodigo.Text) Then
      btnGuardar.Enabled = True
    End If
  End Sub

  Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
    '  ENTER
    If e.KeyCode = Keys.Enter Then
      carregar(txtCodigo.Text)
      txtNome.Focus()
    End If
  End Sub

  ''' <summary>
  ''' Reloads only when the typed code differs from the loaded record's code, so leaving the field
  ''' unchanged keeps the edits.
  ''' </summary>
  Private Sub txtCodigo_Leave(sender As Object, e As EventArgs) Handles txtCodigo.Leave
    If Not item Is Nothing Then
      If Not txtCodigo.Text = item.Codigo Then
        carregar(txtCodigo.Text)
      End If
    End If
  End Sub

  Private Sub txts_TextChanged(sender As Object, e As EventArgs) Handles txtNome.TextChanged, txtAbreviatura.TextChanged
    trataBotaoGuardar()
  End Sub

  ''' <summary>
  ''' The constructors have already run carregar, so the lookups are bound here after their values
  ''' were set.
  ''' </summary>
  Private Sub FormEquipas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    CarregarGrelhaEquipas()

    carregarListaGenero()
    carregarListaEscalao()
  End Sub

  ''' <summary>
  ''' Passes the form's hash code as its identifier, together with the new Text, including the
  ''' two-line title set by carregar.
  ''' </summary>
  Private Sub FormEquipas_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
    FormRst0Principal.RenomearSeparador(Me.GetHashCode, Me.Text)
  End Sub

  ''' <summary>
  ''' The form refuses to close, also when its MDI parent is closing, only when the user declines to
  ''' lose unsaved data.
  ''' </summary>
  Private Sub FormEquipas_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    If Not validaDadosPorGravar() Then
      e.Cancel = True
    Else

    End If
  End Sub

  ''' <summary>
  ''' Loads the clicked team unless it is the one shown. The code is read from the 'Código' column,
  ''' while the navigation list reads column 0.
  ''' </summary>
  Private Sub gc_gvLista_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles gc_gvLista.RowCellClick
    ' Caso mude de modelo, recarregar ecrã
    Dim codigo As String = gc_gvLista.GetRowCellValue(e.RowHandle, gc_gvLista.Columns("Código"))
    If Not codigo = txtCodigo.Text Then
      carregar(codigo)
    End If
  End Sub

  Private Sub gc_gvLista_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gc_gvLista.RowStyle

  End Sub

  ''' <summary>
  ''' The focus check limits this handler to user edits, so carregar filling the editors neither
  ''' suggests a name nor rebuilds the code. The code is rebuilt after the name suggestion and
  ''' before the save button check that depends on it.
  ''' </summary>
  Private Sub TXTs_CODIGO_EditValueChanged(sender As Object, e As EventArgs) Handles txtAbreviatura.EditValueChanged, txtEpoca.EditValueChanged, glueGenero.EditValueChanged, glueEscalao.EditValueChanged
    'Caso a alteração do valor tenha sido realizada via programação, ignorar evento
    If Not sender.containsfocus Then
      Exit Sub
    End If

    sugerirNome()
    atualizarCodigo()
    trataBotaoGuardar()
  End Sub

#Region "buttons click"

  ''' <summary>
  ''' With nothing loaded, goes to the last team; on the first entry, stays put. A code that is
  ''' absent from the list, such as an inactive or unsaved team, matches no entry, so nothing loads.
  ''' The check against entry 0 keeps i - 1 from going below zero.
  ''' </summary>
  Private Sub btnAnterior_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnAnterior.ItemClick
    If lst_navigation.Count = 0 Then Exit Sub
    'Caso não exista nenhuma equipa carregada, o botão anterior executa o mesmo que o botão último
    If String.IsNullOrWhiteSpace(txtCodigo.Text) Then
      carregar(lst_navigation.Item(lst_navigation.Count - 1))
    Else
      'Se não estiver na primeira linha
      If Not txtCodigo.Text = lst_navigation.Item(0) Then
        'Ir para a equipa anterior
        For i = 0 To lst_navigation.Count - 1
          If txtCodigo.Text = lst_navigation.Item(i) Then
            carregar(lst_navigation.Item(i - 1))
            Exit For
          End If
        Next
      End If
    End If
  End Sub

  ''' <summary>
  ''' Mirrors btnAnterior. With nothing loaded it goes to the first team, and the check against the
  ''' last entry keeps i + 1 in range.
  ''' </summary>
  Private Sub btnSeguinte_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSeguinte.ItemClick
    If lst_navigation.Count = 0 Then Exit Sub
    'Caso não exista nenhum modelo carregado, o botão seguinte executa o mesmo que o botão primeiro
    If String.IsNullOrWhiteSpace(txtCodigo.Text) Then
      carregar(lst_navigation.Item(0))
    Else
      'Se não estiver na última linha
      If Not txtCodigo.Text = lst_navigation.Item(lst_navigation.Count - 1) Then
        'Ir para a equipa seguinte
        For i = 0 To lst_navigation.Count - 1
          If txtCodigo.Text = lst_navigation.Item(i) Then
            carregar(lst_navigation.Item(i + 1))
            Exit For
          End If
        Next
      End If
    End If
  End Sub

  ''' <summary>
  ''' An empty navigation list leaves the form as it is.
  ''' </summary>
  Private Sub btnPrimeiro_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnPrimeiro.ItemClick
    If lst_navigation.Count = 0 Then Exit Sub
    carregar(lst_navigation.Item(0))
  End Sub

  Private Sub btnUltimo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnUltimo.ItemClick
    If lst_navigation.Count = 0 Then Exit Sub
    carregar(lst_navigation.Item(lst_navigation.Count - 1))
  End Sub

  ''' <summary>
  ''' Clears the form for a new team without asking about unsaved edits.
  ''' </summary>
  Private Sub btnNovo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnNovo.ItemClick
    carregar("")
  End Sub

  ''' <summary>
  ''' A code of 16 or more characters shows the message and saves nothing. After a save attempt, the
  ''' player and equipment grids are reloaded whatever the outcome.
  ''' </summary>
  Private Sub btnGuardar_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGuardar.ItemClick
    If txtCodigo.Text.Length > 15 Then
      MsgBox("O código da equipa não pode ter mais de 15 caracteres.", MsgBoxStyle.Exclamation, "BE TRACE")
    Else
      gravar()
      CarregarGrelhaJogadores()
      CarregarGrelhaEquipamentos()
    End If
  End Sub

  ''' <summary>
  ''' Close runs FormEquipas_FormClosing, which asks before discarding unsaved data.
  ''' </summary>
  Private Sub btnFechar_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnFechar.ItemClick
    Close()
  End Sub

#End Region

#Region "checks"

  ''' <summary>
  ''' Toggling Inativo counts as an edit once a code exists.
  ''' </summary>
  Private Sub chkInativo_CheckedChanged(sender As Object, e As EventArgs) Handles chkInativo.CheckedChanged
    trataBotaoGuardar()
  End Sub

#End Region

  ''' <summary>
  ''' Suggests a name only while Nome is empty or still holds the last suggestion, so a name typed by
  ''' the user is never overwritten.
  ''' Non-empty parts get a trailing dash and the season is appended as is. For example "SUB", "M",
  ''' "U15" and "E1" give "SUB-M-U15-E1". With the age group empty, the same parts give "SUB-M-E1".
  ''' </summary>
  Private Sub sugerirNome()
    Dim abreviatura As String = txtAbreviatura.EditValue
    Dim genero As String = glueGenero.EditValue
    Dim escalao As String = glueEscalao.EditValue
    Dim epoca As String = txtEpoca.EditValue

    If Not String.IsNullOrWhiteSpace(txtNome.EditValue) AndAlso Not txtNome.Text = nomeSugerido Then
      Exit Sub
    End If

    ' atualizarCodigo runs right after this and sets the code again.
    If String.IsNullOrWhiteSpace(txtAbreviatura.EditValue) OrElse String.IsNullOrWhiteSpace(glueGenero.EditValue) Then
      txtCodigo.EditValue = String.Empty
    End If

    If Not String.IsNullOrWhiteSpace(abreviatura) Then
      abreviatura = abreviatura & "-"
    End If
    If Not String.IsNullOrWhiteSpace(genero) Then
      genero = genero & "-"
    End If
    If Not String.IsNullOrWhiteSpace(escalao) Then
      escalao = escalao & "-"
    End If

    txtNome.EditValue = abreviatura & genero & escalao & epoca
    ' Stored from Text because the check at the top compares against Text.
    nomeSugerido = txtNome.Text
  End Sub

  ''' <summary>
  ''' Reloads the team list, then reloads the current team from storage, replacing any unsaved edits
  ''' in the editors.
  ''' </summary>
  Private Sub btnAtualizar_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnAtualizar.ItemClick
    CarregarGrelhaEquipas()
    If Not String.IsNullOrWhiteSpace(txtCodigo.EditValue) Then
      carregar(txtCodigo.EditValue)
    End If
  End Sub

  ''' <summary>
  ''' Adding players needs a team code, which the new player form receives as its second argument.
  ''' </summary>
  Private Sub gbJogadores_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles gbJogadores.CustomButtonClick
    ' Declaração de variáveis
    Dim codigoEquipa As String = txtCodigo.EditValue

    If String.IsNullOrWhiteSpace(codigoEquipa) Then
      MsgBox("É necessário selecionar uma equipa para poder inserir jogadores.", vbExclamation, "BE TRACE")
      Exit Sub
    End If

    With New FormJogadores("", codigoEquipa)
      .MdiParent = MdiParent
      .Show()
      .BringToFront()
    End With
  End Sub

  ''' <summary>
  ''' The same rule applies to adding equipment.
  ''' </summary>
  Private Sub gbEquipamentos_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles gbEquipamentos.CustomButtonClick
    ' Declaração de variáveis
    Dim codigoEquipa As String = txtCodigo.EditValue

    If String.IsNullOrWhiteSpace(codigoEquipa) Then
      MsgBox("É necessário selecionar uma equipa para poder inserir equipamentos.", vbExclamation, "BE TRACE")
      Exit Sub
    End If

    With New FormEquipamentos("", codigoEquipa)
      .MdiParent = MdiParent
      .Show()
      .BringToFront()
    End With
  End Sub

  ''' <summary>
  ''' Greys out and strikes through inactive genders in the lookup list. HighPriority lets this
  ''' override the row's other appearances.
  ''' </summary>
  Private Sub gluevGenero_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gluevGenero.RowStyle
    Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
    Dim inativo As Boolean = CBool(view.GetRowCellValue(e.RowHandle, "Inativo"))
    If inativo Then
      e.Appearance.ForeColor = Color.Gray
      e.Appearance.FontStyleDelta = FontStyle.Strikeout
      e.HighPriority = True
    End If
  End Sub

  ''' <summary>
  ''' Cancels a user choice of an inactive gender, found by key among the bound rows, before it is
  ''' applied. Values set in code, such as a loaded team's inactive gender, pass through.
  ''' </summary>
  Private Sub glueGenero_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles glueGenero.EditValueChanging
    Dim glue As GridLookUpEdit = DirectCast(sender, GridLookUpEdit)
    'Caso a mudança tenha sido feita por programação, não fazer nada
    If Not glue.ContainsFocus Then
      Exit Sub
    End If

    Dim view As DataRowView = glue.Properties.GetRowByKeyValue(e.NewValue)
    If view IsNot Nothing AndAlso CBool(view("Inativo")) Then
      MsgBox("Não é possível selecionar valor inativo.", vbExclamation, "BE TRACE")
      e.Cancel = True
    End If
  End Sub

  ''' <summary>
  ''' Shared styling for the three grids. Their default filter hides inactive rows, so this styling
  ''' shows only once that filter is cleared. For the focused row, the focused appearance is copied
  ''' first and grey and strikeout are applied over it, so the row stays highlighted.
  ''' </summary>
  Private Sub GRIDs_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gc_gvLista.RowStyle, gc_gvEquipamentos.RowStyle, gc_gvJogadores.RowStyle
    Dim view As GridView = CType(sender, GridView)
    'Definir Inativo a cinzento
    Dim inativo As Boolean = CBool(view.GetRowCellValue(e.RowHandle, "Inativo"))
    If inativo Then
      If view.FocusedRowHandle = e.RowHandle Then
        e.Appearance.Assign(view.Appearance.FocusedRow)
      End If
      e.Appearance.ForeColor = Color.Gray
      e.Appearance.FontStyleDelta = FontStyle.Strikeout
      e.HighPriority = True
    End If
  End Sub

End Class

' Edits one model record: it loads the record into text boxes, lookup editors, a picture box and a
' section grid, then writes it back and saves a matching article reference. The module-level item
' holds the record on screen. carregar replaces it from a code and refreshes every control. gravar
' copies the controls into it, saves it, copies or deletes the picture file, saves the reference
' and reloads the record. Once a code is typed, any edit enables btnGuardar, and that flag is what
' the closing check reads. lst_navigation mirrors the list grid so the first, previous, next and
' last buttons can step through codes.
Imports System.IO
Imports BETRACEDLL
Imports BETRACEDLL.Class_RstGlobais
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors

Public Class FormModelos

    ''' <summary>
    ''' The record currently shown. carregar replaces it on every load, and gravar changes it in
    ''' place before saving.
    ''' </summary>
    Dim item As New Class_RstModelo
    ''' <summary>
    ''' Values from the list grid's first column for the visible rows after the inactive filter, in
    ''' grid order. CarregarLista rebuilds it, and only the navigation buttons read it.
    ''' </summary>
    Dim lst_navigation As New List(Of String)

#Region "MANIPULAÇÃO DE FICHEIROS"

    ''' <summary>
    ''' Returns True when nothing is pending, meaning the save button is disabled, or when the user
    ''' answers Yes to leaving without saving. Only a No answer returns False.
    ''' </summary>
    Private Function validaDadosPorGravar() As Boolean
        validaDadosPorGravar = True
        If btnGuardar.Enabled = True Then
            Dim r As Microsoft.VisualBasic.MsgBoxResult
            r = MsgBox("Dados por gravar, deseja sair sem gravar?", vbYesNo)


            ' The empty Yes branch keeps the True that was set on entry.
            If r = vbYes Then

            Else
                validaDadosPorGravar = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds a fresh record from the code and copies each field into its control. An empty code
    ''' gives a blank form titled MODELO. The control assignments raise the shared change handler,
    ''' which is why save is disabled at the very end.
    ''' </summary>
    Private Sub carregar(codigo As String)
        item = New Class_RstModelo(codigo)

        txtCodigo.Text = item.Codigo
        txtDescricao.Text = item.Descricao
        txtObservacoes.Text = item.Descritivo

        If String.IsNullOrWhiteSpace(item.CodFamilia) Then
            glueFamilias.EditValue = Nothing
        Else
            glueFamilias.EditValue = item.CodFamilia
        End If

        ' The file is read through a stream and copied into a new Bitmap, so the file is not left
        ' open once the streams close. This lets gravar overwrite or delete it later. A missing or
        ' unreadable file leaves the picture empty instead of failing the load.
        If Not String.IsNullOrWhiteSpace(item.CaminhoImagem) Then
            Try
                Dim im As Image
                Using strm = System.IO.File.OpenRead(item.CaminhoImagem)
                    Using tmp = Image.FromStream(strm)
                        im = New Bitmap(tmp)
                    End Using
                End Using
                picModelo.EditValue = im
                ' Tag keeps the stored path. gravar reads it to get the extension and to tell
                ' whether a picture exists.
                picModelo.Tag = item.CaminhoImagem
            Catch ex As Exception
                picModelo.EditValue = Nothing
                picModelo.Tag = ""
            End Try
        Else
            picModelo.EditValue = Nothing
            picModelo.Tag = ""
        End If

        chkInativo.Checked = item.Inativo

        If String.IsNullOrWhiteSpace(item.GrelhaCor) Then
            glueGrelhasCor.EditValue = Nothing
        Else
            glueGrelhasCor.EditValue = item.GrelhaCor
        End If

        glueTaxasIva.EditValue = item.CodIva
        glueTiposArtigo.EditValue = item.TipoArtigo
        glueUnidades.EditValue = item.Unidade

        If String.IsNullOrWhiteSpace(item.Codigo) Then
            Me.Text = "MODELO"
        Else
            ' For example, code M01 gives the title MODELO, a line break, then (M01). The
            ' TextChanged handler passes that title on to the main form.
            Me.Text = "MODELO " & vbNewLine & "(" & item.Codigo & ")"
        End If


        ' Rows are matched by their col_codigo value. This only has an effect once CarregarSeccoes
        ' has filled the grid, so Load calls carregar again after filling it.
        For x = 0 To gc_gvSeccoes.RowCount - 1
            gc_gvSeccoes.UnselectRow(x)
            Dim seccao As String = gc_gvSeccoes.GetRowCellValue(x, "col_codigo")
            If item.LstSeccoes.Contains(seccao) Then
                gc_gvSeccoes.SelectRow(x)
            End If
        Next

        txtCodigo.Focus()
        btnGuardar.Enabled = False


    End Sub

    ''' <summary>
    ''' Copies the controls into item, handles the picture file, saves the record, then builds and
    ''' saves the article reference. Failed saves are turned into exceptions, so every failure ends
    ''' in the single error box and the steps after it do not run.
    ''' </summary>
    Private Sub gravar()
        Try
            item.Codigo = txtCodigo.Text
            item.Descricao = txtDescricao.Text
            item.Descritivo = txtObservacoes.Text
            item.CodFamilia = glueFamilias.EditValue
            ' The extension of the previously stored name is captured before CaminhoImagem is
            ' cleared, because deleting the old file needs it.
            Dim extensaoGuardada As String = Path.GetExtension(item.CaminhoImagem)
            item.CaminhoImagem = String.Empty

            Dim pathOrigem As String = picModelo.Tag
            Dim extensao As String = Path.GetExtension(pathOrigem)
            Dim codigoArtigo As String = txtCodigo.EditValue
            ' The stored name is the code plus the source extension. For example, code M01 with a
            ' picture at C:\img\foto.png gives M01.png. Below it is joined directly to the models
            ' folder, with no separator added.
            Dim CaminhoImgFinal As String = codigoArtigo & extensao
            Dim caminhoPasta As String

            ' IsModified is set only by the picture's context buttons. An unchanged picture keeps
            ' the derived name without copying anything, and no picture keeps no name.
            If picModelo.IsModified Then
                caminhoPasta = Class_RstAnexos.path_modelos
                If Not System.IO.Directory.Exists(caminhoPasta) Then System.IO.Directory.CreateDirectory(caminhoPasta)


                ' An empty or bare-slash attachments root ends the save here, before any file is
                ' touched or the record is written.
                If (String.IsNullOrWhiteSpace(Class_RstGlobais.PathAnexosRoot) OrElse Class_RstGlobais.PathAnexosRoot = "/" OrElse Class_RstGlobais.PathAnexosRoot = "\") Then
                    MsgBox("Defina a localização dos anexos.", vbExclamation, "BE TRACE")
                    Exit Sub
                End If

                Try
                    ' An empty Tag while modified means the picture was cleared, so the stored
                    ' file, named with its own extension, is deleted.
                    If String.IsNullOrWhiteSpace(pathOrigem) Then
                        IO.File.Delete(caminhoPasta & codigoArtigo & extensaoGuardada)
                    Else
                        ' Overwrite is on, so saving again replaces the earlier file of the same
                        ' name.
                        System.IO.File.Copy(pathOrigem, caminhoPasta & CaminhoImgFinal, True)


                        item.CaminhoImagem = CaminhoImgFinal
                    End If

                Catch ex As Exception

                    ' If the user chooses to continue, the save goes on with CaminhoImagem still
                    ' empty from the reset above.
                    If MsgBox("Erro ao gravar imagem: " & ex.Message & "Deseja continuar?", vbQuestion + vbYesNo, "BE TRACE") <> vbYes Then
                        Exit Sub
                    End If
                End Try
            Else
                ' With no picture change, the name is derived again from Tag. A Tag from carregar
                ' therefore yields code plus the stored extension, and an empty Tag yields no
                ' name.
                item.CaminhoImagem = If(String.IsNullOrWhiteSpace(pathOrigem), String.Empty, CaminhoImgFinal)
            End If

            item.Inativo = chkInativo.Checked
            item.GrelhaCor = glueGrelhasCor.EditValue
            item.TipoArtigo = glueTiposArtigo.EditValue

            item.CodIva = glueTaxasIva.EditValue
            item.Unidade = glueUnidades.EditValue

            ' Sections are rebuilt from the grid's current selection. The existing ones are
            ' removed and the list is refilled, so the saved set matches exactly the rows selected
            ' now.
            item.eliminarSeccoes()
            item.LstSeccoes.Clear()
            For Each row As Integer In gc_gvSeccoes.GetSelectedRows
                Dim cod_seccao = gc_gvSeccoes.GetRowCellValue(row, "col_codigo")
                item.LstSeccoes.Add(cod_seccao)
            Next

            ' The reference is built only after the model saves. Its vertical grid comes from the
            ' family, its horizontal grid from the colour grid, and the same unit is used for
            ' stock, sales and purchases.
            If item.gravar() = True Then
                Dim artigo As New Class_ERP.Referencia With {.Codigo = item.Codigo, .Descricao = item.Descricao, .CodigoCategoria = item.TipoArtigo, .Familia = glueFamilias.EditValue}
                artigo.CodigoGrelhaVer = Class_RstFamilia.getCodGrelhaTamanho(artigo.Familia)
                artigo.CodigoGrelhaHor = glueGrelhasCor.EditValue
                artigo.AbrevMedStk = item.Unidade       'Coloca a unidade do modelo na referencia
                artigo.AbrevMedVnd = glueUnidades.EditValue
                artigo.AbrevMedCmp = glueUnidades.EditValue
                artigo.Iva = glueTaxasIva.EditValue
                artigo.Observacoes = txtObservacoes.Text

                artigo.NaoAfetaIntrastat = True
                artigo.RetencaoIRS = True
                artigo.NaoMovStk = True

                artigo.Separador1 = "."
                artigo.Separador2 = "."
                artigo.Separador3 = "-"
                artigo.Separador4 = "-"
                ' When Tag is set, the picture at that path is passed through resizeImg. Otherwise
                ' the reference gets no image.
                artigo.ImagemNet = If(String.IsNullOrWhiteSpace(pathOrigem), Nothing, resizeImg(pathOrigem))
                If artigo.Gravar Then
                    btnGuardar.Enabled = False
                    ' After both saves succeed, the model's articles dialog opens modally. Then
                    ' the list and the record are reloaded, which rebuilds navigation and disables
                    ' save again.
                    With New FormModeloArtigos(item)
                        .ShowDialog()
                    End With
                    CarregarLista()
                    carregar(item.Codigo)
                Else
                    Throw New Exception(artigo.message)
                End If
            Else
                Throw New Exception(item.message)
            End If

        Catch ex As Exception
            MsgBox("ERROR: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region

#Region "CONTROL EVENTS"

    ''' <summary>
    ''' Enter loads whatever code is typed, whether it exists or is new, and then moves focus to the
    ''' description.
    ''' </summary>
    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            carregar(txtCodigo.Text)
            txtDescricao.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the box reloads only when the code differs from the record's, so leaving after Enter
    ''' does not load the same record twice.
    ''' </summary>
    Private Sub txtCodigo_Leave(sender As Object, e As EventArgs) Handles txtCodigo.Leave
        If Not IsNothing(item) Then
            If Not txtCodigo.Text = item.Codigo Then
                carregar(txtCodigo.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This one handler serves every editable control. While the code is blank, edits leave save
    ''' disabled, so an empty form never counts as pending.
    ''' </summary>
    Private Sub txts_TextChanged(sender As Object, e As EventArgs) Handles txtDescricao.TextChanged, chkInativo.CheckedChanged, txtObservacoes.TextChanged, gc_gvSeccoes.SelectionChanged, glueFamilias.EditValueChanged, glueGrelhasCor.EditValueChanged, glueTaxasIva.EditValueChanged, glueUnidades.EditValueChanged, glueTiposArtigo.EditValueChanged, picModelo.EditValueChanged
        If Not String.IsNullOrWhiteSpace(txtCodigo.Text) Then
            btnGuardar.Enabled = True
        End If
    End Sub

#End Region

#Region "FORM EVENTS"

    ''' <summary>
    ''' Both constructors fill the lookup sources before carregar, so the lookup editors already
    ''' have data when values are assigned. The section grid is still empty at this point.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        CarregarGlues()
        carregar("")
    End Sub

    Public Sub New(codigo As String)
        InitializeComponent()
        CarregarGlues()
        carregar(codigo)
    End Sub

    Private Sub CarregarGlues()
        CarregarGlueFamilia()
        CarregarGlueGrelhaCor()
        CarregarGlueIva()
        CarregarGlueUnidades()
        CarregarGlueTipoArtigo()
    End Sub

    ''' <summary>
    ''' Fills the list and the sections, then reloads the current code so its sections become
    ''' selected in the grid.
    ''' </summary>
    Private Sub FormModelo_Load(sender As Object, e As EventArgs) Handles Me.Load
        CarregarLista()
        CarregarSeccoes()
        carregar(item.Codigo)
    End Sub

    ''' <summary>
    ''' col_codigo is hidden but still read by carregar and gravar. If either column is missing, the
    ''' caption and visibility changes are skipped without error.
    ''' </summary>
    Public Sub CarregarSeccoes()
        gcSeccoes.DataSource = Class_RstSeccao.getView("")
        Try
            gc_gvSeccoes.Columns("col_codigo").Visible = False
            gc_gvSeccoes.Columns("col_descricao").Caption = "Descrição"
        Catch ex As Exception
        End Try

        gc_gvSeccoes.BestFitColumns()
    End Sub

    ''' <summary>
    ''' The form's hash code is the key the main form uses to rename this form's entry. This runs on
    ''' every title change that carregar makes.
    ''' </summary>
    Private Sub FormModelos_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        My.Forms.FormRst0Principal.RenomearSeparador(Me.GetHashCode, Me.Text)
    End Sub


    Private Sub FormModelos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close, including one started by the MDI parent, goes ahead only if nothing is
        ' pending or the user agrees to discard.
        If Not Me.validaDadosPorGravar() Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' A blank code jumps to the last code, and the first code does nothing. Otherwise it loads the
    ''' code before the current one: with A, B, C and B shown, it loads A. A code not in the list
    ''' does nothing.
    ''' </summary>
    Private Sub btnAnterior_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAnterior.ItemClick
        If lst_navigation.Count = 0 Then Exit Sub
        If String.IsNullOrWhiteSpace(txtCodigo.Text) Then
            carregar(lst_navigation(lst_navigation.Count - 1))
        Else
            If Not txtCodigo.Text = lst_navigation(0) Then
                For x = 0 To lst_navigation.Count - 1
                    If txtCodigo.Text = lst_navigation(x) Then
                        carregar(lst_navigation(x - 1))
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the previous button. A blank code jumps to the first code, and the last code does
    ''' nothing. With A, B, C and B shown, it loads C.
    ''' </summary>
    Private Sub btnSeguinte_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSeguinte.ItemClick
        If lst_navigation.Count = 0 Then Exit Sub
        If String.IsNullOrWhiteSpace(txtCodigo.Text) Then
            carregar(lst_navigation(0))
        Else
            If Not txtCodigo.Text = lst_navigation(lst_navigation.Count - 1) Then
                For x = 0 To lst_navigation.Count - 1
                    If txtCodigo.Text = lst_navigation(x) Then
                        carregar(lst_navigation(x + 1))
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub btnPrimeiro_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPrimeiro.ItemClick
        If lst_navigation.Count = 0 Then Exit Sub
        carregar(lst_navigation(0))
    End Sub

    Private Sub btnUltimo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnUltimo.ItemClick
        If lst_navigation.Count = 0 Then Exit Sub
        carregar(lst_navigation(lst_navigation.Count - 1))
    End Sub

    Private Sub btnNovo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnNovo.ItemClick
        carregar("")
    End Sub

    Private Sub btnGuardar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGuardar.ItemClick
        gravar()
    End Sub
    Private Sub btnFechar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnFechar.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the families form without blocking, under the same MDI parent, positioned on the
    ''' current family.
    ''' </summary>
    Private Sub lblFamilia_Click(sender As Object, e As EventArgs) Handles lblFamilia.Click
        With New FormFamilias(glueFamilias.EditValue)
            .MdiParent = Me.MdiParent
            .Show()
            .BringToFront()
        End With
    End Sub


#End Region

#Region "GRELHA TAM. COR"

    Private Sub CarregarGlueFamilia()
        glueFamilias.Properties.DataSource = Class_RstFamilia.getView()
        TratarGlue(glueFamilias, "Descrição", "Código", New Dictionary(Of String, String) From {{"Código", "Código"}, {"Descrição", "Descrição"}})
    End Sub
    ''' <summary>
    ''' The source is reloaded each time the dropdown opens, so families added in another form
    ''' appear without reopening this one.
    ''' </summary>
    Private Sub glueFamilia_QueryPopUp(sender As Object, e As ComponentModel.CancelEventArgs) Handles glueFamilias.QueryPopUp
        CarregarGlueFamilia()
    End Sub

#End Region

#Region "GRELHA CORES"

    Private Sub CarregarGlueGrelhaCor()
        glueGrelhasCor.Properties.DataSource = Class_RstModelo.getViewGlueCor
        TratarGlue(glueGrelhasCor, "Descrição", "Código", New Dictionary(Of String, String) From {{"Código", "Código"}, {"Descrição", "Descrição"}})
    End Sub

#End Region

#Region "GRELHA IVA"

    Private Sub CarregarGlueIva()
        glueTaxasIva.Properties.DataSource = Class_RstArtigo.getViewIva
        TratarGlue(glueTaxasIva, "col_descricao", "col_codigo", New Dictionary(Of String, String) From {{"col_codigo", "Código"}, {"col_descricao", "Descrição"}})
    End Sub

#End Region

#Region "GRELHA UNIDADES"

    ''' <summary>
    ''' Keyed by abbreviation, matching the Unidade value that gravar copies into the reference's
    ''' unit fields.
    ''' </summary>
    Private Sub CarregarGlueUnidades()
        glueUnidades.Properties.DataSource = Class_RstArtigo.getViewUnidadesMedida
        TratarGlue(glueUnidades, "col_descricao", "col_abreviatura", New Dictionary(Of String, String) From {{"col_abreviatura", "Código"}, {"col_descricao", "Descrição"}})
    End Sub

#End Region

#Region "GRELHA TIPOS ARTIGO"

    Private Sub CarregarGlueTipoArtigo()
        glueTiposArtigo.Properties.DataSource = Class_RstArtigo.getViewCategoriasArtigo
        TratarGlue(glueTiposArtigo, "col_descricao", "col_codigo", New Dictionary(Of String, String) From {{"col_codigo", "Código"}, {"col_descricao", "Descrição"}})
    End Sub

#End Region

    Private Sub glueGrelhaCor_QueryPopUp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles glueGrelhasCor.QueryPopUp
        CarregarGlueGrelhaCor()
    End Sub



#Region "MODELO"

    ''' <summary>
    ''' Load reads the chosen file into a detached Bitmap, so the file is not held open, and records
    ''' its path in Tag. Clear empties both. Each marks IsModified, which is what tells gravar to
    ''' copy or delete the stored file.
    ''' </summary>
    Private Sub picModelo_Properties_ContextButtonClick(sender As Object, e As ContextItemClickEventArgs) Handles picModelo.Properties.ContextButtonClick
        If e.Item.Name = "btnLoad" Then
            Dim dlg As OpenFileDialog = New OpenFileDialog()
            dlg.DefaultExt = ".jpg"
            dlg.Filter = "Imagens (.jpg; .jpeg; .png)|*.jpg;*.jpeg;*.png"

            If dlg.ShowDialog() = DialogResult.OK Then
                Dim im As Image
                Using strm = System.IO.File.OpenRead(dlg.FileName)
                    Using tmp = Image.FromStream(strm)
                        im = New Bitmap(tmp)
                    End Using
                End Using

                picModelo.EditValue = im
                picModelo.Tag = dlg.FileName
                picModelo.IsModified = True
            End If
        ElseIf e.Item.Name = "btnClear" Then
            picModelo.EditValue = Nothing
            picModelo.Tag = ""
            picModelo.IsModified = True

        End If
    End Sub

    ''' <summary>
    ''' The viewer opens modally, and only when a picture is present.
    ''' </summary>
    Private Sub picModelo_DoubleClick(sender As Object, e As EventArgs) Handles picModelo.DoubleClick
        If Not picModelo.EditValue Is Nothing Then
            Dim f As New FormVisualizaDesenho
            f.picture.Image = picModelo.EditValue
            f.ShowDialog()
        End If

    End Sub


#End Region

#Region "LISTA"

    ''' <summary>
    ''' Reloads the list showing active models only. Captions are set only for columns that exist.
    ''' lst_navigation is rebuilt from the rows left after the filter.
    ''' </summary>
    Private Sub CarregarLista()
        gcLista.DataSource = Class_RstModelo.getViewLista
        gc_gvLista.ActiveFilterString = "[bitInativo] = False"
        For Each col In gc_gvLista.Columns
            If gc_gvLista.Columns("strCodigo") Is col Then gc_gvLista.Columns("strCodigo").Caption = "Código"
            If gc_gvLista.Columns("strDescricao") Is col Then gc_gvLista.Columns("strDescricao").Caption = "Descrição"
            If gc_gvLista.Columns("bitInativo") Is col Then gc_gvLista.Columns("bitInativo").Caption = "Inativo"
        Next
        gc_gvLista.BestFitColumns()

        lst_navigation.Clear()
        For I = 0 To gc_gvLista.DataRowCount - 1
            lst_navigation.Add(gc_gvLista.GetRowCellValue(I, gc_gvLista.Columns.Item(0)))
        Next
    End Sub

    Private Sub gc_gvLista_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles gc_gvLista.RowCellClick

        ' The clicked row's code is compared with the box, so clicking the record already shown
        ' does not reload it and lose edits.
        Dim codigo As String = gc_gvLista.GetRowCellValue(CType(e, RowClickEventArgs).RowHandle, gc_gvLista.Columns.Item("strCodigo"))
        If Not codigo = txtCodigo.Text Then
            carregar(codigo)
        End If

    End Sub

    ''' <summary>
    ''' Inactive rows turn grey with strikeout. A focused inactive row first takes the focused
    ''' appearance, so it stays highlighted while greyed. HighPriority lets this style win over the
    ''' grid's own row styling.
    ''' </summary>
    Private Sub gc_gvLista_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gc_gvLista.RowStyle
        Dim inativo As Boolean = gc_gvLista.GetRowCellValue(e.RowHandle, gc_gvLista.Columns.Item("bitInativo"))
        If inativo Then
            If gc_gvLista.FocusedRowHandle = e.RowHandle Then
                e.Appearance.Assign(gc_gvLista.Appearance.FocusedRow)
            End If
            e.Appearance.ForeColor = Color.Gray
            e.Appearance.FontStyleDelta = FontStyle.Strikeout
            e.HighPriority = True
        End If
    End Sub


#End Region

    ''' <summary>
    ''' Fetches the section grid's data again. Selections are marked again the next time carregar
    ''' runs.
    ''' </summary>
    Private Sub btnAtualizarSecceos_Click(sender As Object, e As EventArgs) Handles btnAtualizarSecceos.Click
        CarregarSeccoes()
    End Sub
End Class

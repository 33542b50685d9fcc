' Records the non-conforming quantities (breakages) for one work order and production section,
' then saves them. On load it fills the motive lookup, builds an empty in-memory breakage table
' for the lower grid, and loads the work order's articles into the upper grid. Focusing an article
' copies its code, description, model and requested quantity into the edit fields, the plus and
' minus buttons set the non-conforming count, and Adicionar appends one breakage row. Confirmar
' saves every row through Class_RstProducao.Quebra and closes only when all succeed. NumOf,
' CodSeccao and DescSeccao must be set before the form is shown, because Load reads them.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Eticadata.Producao
Imports Eticadata.RH
Public Class FormFimProducao

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' qtd is shown as the conforming quantity until an article row gains focus, when the focus
    ''' handler replaces it.
    ''' </summary>
    Sub New(ByVal qtd As Integer, ByVal numeroEncomenda As String)

        ' This call is required by the designer.
        InitializeComponent()
        Me.txtQtdConf.Text = CStr(qtd)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The outcome the caller reads after the form closes. It starts as Cancel, so closing the
    ''' window any other way also reports Cancel, and only gravar sets OK.
    ''' </summary>
    Private _Estado As DialogResult = DialogResult.Cancel
    Property Estado() As DialogResult
        Get
            Return Me._Estado
        End Get
        Set(ByVal value As DialogResult)
            Me._Estado = value
        End Set
    End Property

    Private _QtdProduzida As Integer = 0
    Property QtdProduzida() As Integer
        Get
            Return Me._QtdProduzida
        End Get
        Set(ByVal value As Integer)
            Me._QtdProduzida = value
        End Set
    End Property

    Private _DescSeccao As String = String.Empty
    Property DescSeccao() As String
        Get
            Return Me._DescSeccao
        End Get
        Set(ByVal value As String)
            Me._DescSeccao = value
        End Set
    End Property

    ''' <summary>
    ''' Filters the articles loaded on open and is copied into every breakage row and every saved
    ''' Quebra.
    ''' </summary>
    Private _CodSeccao As String = String.Empty
    Property CodSeccao() As String
        Get
            Return Me._CodSeccao
        End Get
        Set(ByVal value As String)
            Me._CodSeccao = value
        End Set
    End Property

    ''' <summary>
    ''' The work order that filters the article list and is stored on each breakage row.
    ''' </summary>
    Private _NumOf As String = String.Empty
    Property NumOf() As String
        Get
            Return Me._NumOf
        End Get
        Set(ByVal value As String)
            Me._NumOf = value
        End Set
    End Property

    ''' <summary>
    ''' carregarTabelaQuebras must run before any Adicionar click, since that handler casts the
    ''' lower grid's DataSource to the DataTable built here.
    ''' </summary>
    Private Sub FormFimProducao_Load(sender As Object, e As EventArgs) Handles Me.Load
        carregarMotivos()
        carregarTabelaQuebras()
        carregarArtigos()
    End Sub

    Private Sub btnMenos_Click(sender As Object, e As EventArgs) Handles btnMenos.Click
        Dim qtd As Integer
        ' Empty or non-numeric text counts as zero.
        Integer.TryParse(txtQtdNaoConf.Text, qtd)
        ' The count never goes below zero: "3" becomes "2", while "0" or blank text leaves the
        ' field unchanged.
        If qtd <= 0 Then Exit Sub
        qtd -= 1 : txtQtdNaoConf.Text = CStr(qtd)
    End Sub
    Private Sub btnMais_Click(sender As Object, e As EventArgs) Handles btnMais.Click
        Dim qtd As Integer
        ' Empty or non-numeric text counts as zero.
        Integer.TryParse(txtQtdNaoConf.Text, qtd)
        ' There is no upper limit, so the count can exceed the conforming quantity.
        qtd += 1 : txtQtdNaoConf.Text = CStr(qtd)
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Estado = DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub btnConfirmar_Click(sender As Object, e As EventArgs) Handles btnConfirmar.Click
        gravar()
        ' gravar sets Estado to OK only when every row was saved.
        If Me.Estado <> DialogResult.OK Then Exit Sub
        Me.Close()
    End Sub

    ''' <summary>
    ''' A single Quebra instance is reused for all rows, with every field overwritten on each pass.
    ''' An empty grid counts as success and sets OK without saving.
    ''' </summary>
    Private Sub gravar()
        ' -- gravar na bd
        Dim quebra As New Class_RstProducao.Quebra
        ' -- verificar se tem dados na tabela de quebras
        If Not (gc_gvNaoConf.RowCount > 0) Then Me.Estado = DialogResult.OK : Exit Sub

        ' Counts the rows saved so far, so the catch block can remove exactly those rows from the
        ' grid.
        Dim gravadas As Integer = 0
        Try
            For i As Integer = 0 To gc_gvNaoConf.RowCount - 1

                quebra.CodSeccao = Me._CodSeccao
                quebra.DescSeccao = Me._DescSeccao

                ' Quantities are stored as strings, so CInt converts them here. A blank value
                ' throws, and that row lands in the catch block the same way a failed save does.
                quebra.QtdConforme = CInt(gc_gvNaoConf.GetRowCellValue(i, "col_qtd_conforme"))
                quebra.QtdNaoConforme = CInt(gc_gvNaoConf.GetRowCellValue(i, "col_qtd_nao_conforma"))
                quebra.CodMotivo = CStr(gc_gvNaoConf.GetRowCellValue(i, "col_cod_motivo"))
                quebra.DescMotivo = CStr(gc_gvNaoConf.GetRowCellValue(i, "col_desc_motivo"))
                quebra.NumOF = CStr(gc_gvNaoConf.GetRowCellValue(i, "col_cod_of"))
                quebra.CodArtigo = CStr(gc_gvNaoConf.GetRowCellValue(i, "col_cod_artigo"))
                quebra.DescArtigo = CStr(gc_gvNaoConf.GetRowCellValue(i, "col_desc_artigo"))
                quebra.CodModelo = CStr(gc_gvNaoConf.GetRowCellValue(i, "col_cod_modelo"))

                ' gravar handles its own errors, so a failed save stops the remaining rows, keeps
                ' the rows already saved and removes them from the grid, shows the message, and
                ' the form stays open.
                If Not quebra.gravar Then Throw New Exception
                gravadas += 1
            Next
            Me.Estado = DialogResult.OK

        Catch ex As Exception
            ' Deletes from the highest handle down so the lower handles still point to saved rows
            ' while rows are removed. With gravadas = 2, handle 1 goes first, then 0, and the
            ' failed row becomes row 0.
            For j As Integer = gravadas - 1 To 0 Step -1
                gc_gvNaoConf.DeleteRow(j)
            Next
            MsgBox("Erro ao gravar motivo.", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Binds the motive lookup so EditValue holds col_cod and the box shows col_desc.
    ''' PopulateViewColumns has to run first, because the column lookups below need the view columns
    ''' it creates.
    ''' </summary>
    Private Sub carregarMotivos()
        glueMotivo.Properties.DataSource = Class_RstMotivo.getviewMotivo(False)
        glueMotivo.Properties.ValueMember = "col_cod"
        glueMotivo.Properties.DisplayMember = "col_desc"
        glueMotivo.Properties.PopulateViewColumns()

        gluevMotivo.Columns("col_desc").Caption = "Motivo"
        gluevMotivo.Columns("col_cod").Visible = False
        gluevMotivo.Columns("col_interrupcao").Visible = False
        gluevMotivo.Columns("col_quebra").Visible = False
        gluevMotivo.Columns("col_eliminado").Visible = False

        gluevMotivo.BestFitColumns()
    End Sub

    ' -- Artigos não Conforme
    Private Sub carregarTabelaQuebras()
        ' -- Carrega a tabela de quebras
        Dim dt_quebra As DataTable
        ' Every column is String, including both quantities, which is why gravar converts them
        ' back with CInt.
        dt_quebra = New DataTable

        ' -- Cabeçalho da Tabela
        With dt_quebra
            .Columns.Add("col_cod_seccao", GetType(String))
            .Columns.Add("col_desc_seccao", GetType(String))
            .Columns.Add("col_qtd_conforme", GetType(String))
            .Columns.Add("col_qtd_nao_conforma", GetType(String))
            .Columns.Add("col_cod_modelo", GetType(String))
            .Columns.Add("col_cod_motivo", GetType(String))
            .Columns.Add("col_desc_motivo", GetType(String))
            .Columns.Add("col_cod_of", GetType(String))
            .Columns.Add("col_cod_artigo", GetType(String))
            .Columns.Add("col_desc_artigo", GetType(String))
        End With

        ' -- Add tabela ao grid
        gcNaoConf.DataSource = dt_quebra

        ' -- Colunas visiveis
        gc_gvNaoConf.Columns("col_desc_seccao").Caption = "Secção"
        gc_gvNaoConf.Columns("col_qtd_conforme").Caption = "Qtd. Conforme"
        gc_gvNaoConf.Columns("col_qtd_nao_conforma").Caption = "Qtd. Não Conforme"
        gc_gvNaoConf.Columns("col_desc_motivo").Caption = "Motivo"
        gc_gvNaoConf.Columns("col_cod_artigo").Caption = "Cód. Artigo"
        gc_gvNaoConf.Columns("col_desc_artigo").Caption = "Desc. Artigo"
        gc_gvNaoConf.Columns("col_cod_modelo").Caption = "Modelo"

        ' -- Colunas Invisiveis
        gc_gvNaoConf.Columns("col_cod_of").Visible = False
        gc_gvNaoConf.Columns("col_cod_motivo").Visible = False
        gc_gvNaoConf.Columns("col_cod_seccao").Visible = False

    End Sub

    ' -- Artigos Conforme
    Private Sub carregarArtigos()
        ' Loads the articles for this work order and section. Every column name used below must
        ' exist in the returned view for the caption and visibility lines to find it.
        gcArtigos.DataSource = Class_RstProducao.getView(Me._NumOf, Me.CodSeccao)

        gc_gvArtigos.Columns("col_cod_artigo").Caption = "Cód. Artigo"
        gc_gvArtigos.Columns("col_desc_artigo").Caption = "Desc. Artigo"
        gc_gvArtigos.Columns("strCodModelo").Caption = "Cód. Modelo"

        gc_gvArtigos.Columns("col_qtd").Caption = "Qtd. Requisitada"

        gc_gvArtigos.Columns("col_cod_equipamento").Visible = False
        gc_gvArtigos.Columns("col_desc_equipamento").Visible = False
        gc_gvArtigos.Columns("col_cod_jogador").Visible = False
        gc_gvArtigos.Columns("col_nome_jogador").Visible = False
        gc_gvArtigos.Columns("col_num_jogador").Visible = False
        gc_gvArtigos.Columns("col_num_cab").Visible = False
        gc_gvArtigos.Columns("col_hash_cab").Visible = False
        gc_gvArtigos.Columns("col_cod_seccao").Visible = False
        gc_gvArtigos.Columns("col_desc_seccao").Visible = False
        gc_gvArtigos.Columns("col_qtd_produzida").Visible = False
        gc_gvArtigos.Columns("col_completo").Visible = False
        gc_gvArtigos.Columns("dtmDataRegisto").Visible = False
        gc_gvArtigos.Columns("dtmDataAlteracao").Visible = False
        gc_gvArtigos.Columns("dtmDataRegisto").Visible = False
        gc_gvArtigos.Columns("strUserRegisto").Visible = False
        gc_gvArtigos.Columns("dtmDataAlteracao").Visible = False
        gc_gvArtigos.Columns("strUserAlteracao").Visible = False
        gc_gvArtigos.Columns("bitEliminado").Visible = False
        gc_gvArtigos.Columns("col_hash_lin").Visible = False

        ' Leaves no article preselected, so the user has to pick one before the fields are filled.
        gc_gvArtigos.FocusedRowHandle = Integer.MinValue
    End Sub

    ''' <summary>
    ''' The fields are cleared first so nothing from the previous article remains if the new handle
    ''' gives no values.
    ''' </summary>
    Private Sub gc_gvArtigos_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gc_gvArtigos.FocusedRowChanged
        ' -- Limpar campos
        txtQtdConf.EditValue = String.Empty
        txtCodArtigo.Text = "Cod. Artigo"
        txtDescArtigo.Text = "Desc. Artigo"

        ' -- preencher campos
        Dim row As Integer = e.FocusedRowHandle

        ' -- Quantidade Conforme - quantidade máxima conforme
        txtQtdConf.EditValue = gc_gvArtigos.GetRowCellValue(row, "col_qtd")

        txtCodArtigo.Text = CStr(gc_gvArtigos.GetRowCellValue(row, "col_cod_artigo"))
        txtDescArtigo.Text = CStr(gc_gvArtigos.GetRowCellValue(row, "col_desc_artigo"))

        lblModelo.Text = CStr(gc_gvArtigos.GetRowCellValue(row, "strCodModelo"))
    End Sub

    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click

        ' The check rejects only when both the article code and the model are blank. Because And
        ' does not short-circuit, both tests always run.
        If String.IsNullOrWhiteSpace(txtCodArtigo.Text) And String.IsNullOrWhiteSpace(lblModelo.Text) Then
            MsgBox("Artigo ou documento não selecionado.", MsgBoxStyle.Exclamation, "BE TRACE")
        ElseIf txtQtdNaoConf.EditValue = 0 Then
            MsgBox("Artigo não selecionado.", MsgBoxStyle.Exclamation, "BE TRACE")

        ElseIf String.IsNullOrWhiteSpace(CStr(glueMotivo.EditValue)) Then
            MsgBox("Artigo não selecionado.", MsgBoxStyle.Exclamation, "BE TRACE")
        Else


            ' ---- Adicionar tudo
            ' --campos
            Dim col_cod_seccao As String = Me._CodSeccao
            Dim col_desc_seccao As String = Me._DescSeccao

            Dim col_qtd_conforme As String = CStr(txtQtdConf.EditValue)
            Dim col_qtd_nao_conforma As String = CStr(txtQtdNaoConf.EditValue)
            Dim col_cod_motivo As String = CStr(glueMotivo.EditValue)
            ' The motive text is taken from the lookup's display text for the chosen code, not
            ' typed by the user.
            Dim col_desc_motivo As String = glueMotivo.Properties.GetDisplayText(col_cod_motivo)
            Dim col_cod_of As String = Me._NumOf
            Dim col_cod_artigo As String = txtCodArtigo.Text
            Dim col_desc_artigo As String = txtDescArtigo.Text
            Dim col_cod_modelo As String = lblModelo.Text

            ' -- Preencher a tabela temporária de quebras
            Dim tbl As DataTable = CType(gcNaoConf.DataSource, DataTable)
            Dim nova_linha As DataRow = tbl.NewRow

            nova_linha.Item("col_cod_seccao") = col_cod_seccao
            nova_linha.Item("col_desc_seccao") = col_desc_seccao
            nova_linha.Item("col_qtd_conforme") = col_qtd_conforme
            nova_linha.Item("col_qtd_nao_conforma") = col_qtd_nao_conforma
            nova_linha.Item("col_cod_motivo") = col_cod_motivo
            nova_linha.Item("col_desc_motivo") = col_desc_motivo
            nova_linha.Item("col_cod_of") = col_cod_of
            nova_linha.Item("col_cod_artigo") = col_cod_artigo
            nova_linha.Item("col_desc_artigo") = col_desc_artigo
            nova_linha.Item("col_cod_modelo") = col_cod_modelo

            ' Adding to the bound table makes the row appear in the grid. No duplicate check is
            ' made, so the same article and motive can be added, and later saved, more than once.
            tbl.Rows.Add(nova_linha)

            gc_gvNaoConf.BestFitColumns()
        End If
    End Sub

End Class

''' <summary>
''' Shows a tick-box matrix for one model and creates one ERP article for each ticked cell. The rows
''' and columns come from Class_RstModelo.GetMatrizView. On load the grid is filled and each variant
''' column keeps its field name in Tag. Saving runs on BackgroundWorker1: it builds one shared
''' Referencia, counts the ticked cells, then calls gravar for each one while reporting progress.
''' The ALTERACOES flag is set by cell edits and cleared at the end of the worker, and it decides
''' whether closing asks to save. Double-clicking a column header or a row description toggles that
''' whole column or row.
''' </summary>
Public Class FormModeloArtigos
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The constructor replaces this instance with the model passed in. Its Codigo selects the
    ''' matrix and prefixes every article code.
    ''' </summary>
    Private ModeloAtual As New Class_RstModelo
    ''' <summary>
    ''' Becomes True as soon as any cell starts changing. Only the end of DoWork resets it.
    ''' </summary>
    Private ALTERACOES As Boolean = False

    Public Sub New(ByVal modelo As Class_RstModelo)
        InitializeComponent()
        Me.ModeloAtual = modelo
    End Sub

#Region "Funções"

    Private Sub CarregarGrelha()
        GridControl1.DataSource = Class_RstModelo.GetMatrizView(ModeloAtual.Codigo)

        For Each Coluna As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
            If Coluna.FieldName = "Código" OrElse Coluna.FieldName = "Descrição" Then
            Else
                ' Tag holds the column's code part, which DoWork joins into the article code.
                ' Código and Descrição identify the row and are not variants, so they get no Tag.
                Coluna.Tag = Coluna.FieldName
            End If

        Next
        ' Código stays hidden but is still read per row when saving. Descrição stays pinned to the
        ' left and read-only, so it can act as the row-toggle handle.
        GridView1.Columns.Item("Código").Visible = False
        GridView1.Columns.Item("Descrição").Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        GridView1.Columns.Item("Descrição").OptionsColumn.AllowMove = False
        GridView1.Columns.Item("Descrição").OptionsColumn.AllowEdit = False

        GridView1.BestFitColumns()
    End Sub

    Private Function Gravar(Optional ByVal fechar As Boolean = False) As Boolean

        ' Commits the value still in the active editor, so a tick being edited is included in the
        ' save.
        GridView1.PostEditor()

        ' A second click while a save is running does nothing, yet still returns True. The grid
        ' and ribbon stay disabled until RunWorkerCompleted.
        If Not BackgroundWorker1.IsBusy Then
            ProgressPanel1.Show()
            GridControl1.Enabled = False
            RibbonControl1.Enabled = False
            ' The fechar flag travels as the worker argument and comes back as e.Result, telling
            ' the completion handler whether to close the form.
            BackgroundWorker1.RunWorkerAsync(fechar)
        End If

        Return True
    End Function

#End Region

#Region " Eventos "

    Private Sub FormModeloArtigos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarGrelha()
    End Sub

    Private Sub GridView1_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView1.CellValueChanging
        ALTERACOES = True
    End Sub

#Region "BARBUTTON"

    Private Sub btnGuardar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGuardar.ItemClick
        Gravar()
    End Sub

    Private Sub btnGuardarFechar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGuardarFechar.ItemClick
        Gravar(True)
    End Sub

    Private Sub btnFechar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnFechar.ItemClick
        If ALTERACOES Then
            ' DefaultButton3 makes Cancel the default. Yes closes the form only after the worker
            ' has finished.
            Select Case MsgBox("Pretende gravar as alterações efetuadas?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton3, "BE TRACE")
                Case MsgBoxResult.Yes
                    Gravar(True)
                Case MsgBoxResult.No
                    Me.Close()
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        Else
            Me.Close()
        End If

    End Sub

#End Region

#Region "BackGroundWorker"

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim Referencia As New Class_ERP.Referencia
        Referencia.Codigo = ModeloAtual.Codigo
        Referencia.Descricao = ModeloAtual.Descricao
        Referencia.CodigoGrelhaHor = ModeloAtual.GrelhaCor
        ' The horizontal grid comes from the model's colour grid and the vertical one from its
        ' family.
        Referencia.CodigoGrelhaVer = ModeloAtual.GetGrelhaFamilia()

        ' The image is optional. It is resized once and the same Referencia is passed to every
        ' article saved below.
        If Not String.IsNullOrWhiteSpace(ModeloAtual.CaminhoImagem) Then
            Using Stream As IO.Stream = IO.File.OpenRead(ModeloAtual.CaminhoImagem)
                Referencia.ImagemNet = BETRACEDLL.Class_RstGlobais.resizeImg(Stream)
            End Using
        End If

        'TOTAL DE ARTIGOS A CRIAR
        Dim TotalArtigos As Integer = 0
        ' A first pass counts the ticked cells so progress can be given as a percentage. For
        ' example, 3 rows by 4 variant columns with 6 ticks gives TotalArtigos = 6.
        For LinhaMatriz As Integer = 0 To GridView1.RowCount - 1

            For Each Coluna As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
                If Coluna.FieldName = "Código" OrElse Coluna.FieldName = "Descrição" Then
                Else

                    Dim Checkado As Boolean = GridView1.GetRowCellValue(LinhaMatriz, Coluna)

                    If Checkado Then
                        TotalArtigos += 1
                    End If

                End If

            Next
        Next

        'GRAVAR ARTIGOS
        If TotalArtigos > 0 Then
            Dim Cont As Integer = 0
            For LinhaMatriz As Integer = 0 To GridView1.RowCount - 1

                Dim CodigoLinha As String = GridView1.GetRowCellValue(LinhaMatriz, "Código")
                Dim DescricaoLinha As String = GridView1.GetRowCellValue(LinhaMatriz, "Descrição")

                For Each Coluna As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
                    If Coluna.FieldName = "Código" OrElse Coluna.FieldName = "Descrição" Then
                    Else

                        Dim CodigoColuna As String = Coluna.Tag
                        Dim DescricaoColuna As String = Coluna.GetCaption

                        Dim Checkado As Boolean = GridView1.GetRowCellValue(LinhaMatriz, Coluna)

                        If Checkado Then

                            Cont += 1

                            ' Cont counts only ticked cells. With 6 in total, the third article
                            ' gives 100*3/6 = 50. With 3 in total, the first gives 33.33, which
                            ' ReportProgress receives as the integer 33.
                            Dim percentComplete As Decimal = 100 * Cont / TotalArtigos
                            BackgroundWorker1.ReportProgress(percentComplete, "A gravar artigo " & Referencia.Codigo & "." & DescricaoColuna & "." & DescricaoLinha)

                            With New Class_ERP.Artigo
                                ' The code is model code, column Tag and row code joined with
                                ' dots. The description joins the model, column caption and row
                                ' descriptions with " - " and is upper-cased.
                                .Codigo = ModeloAtual.Codigo & "." & CodigoColuna & "." & CodigoLinha
                                .Descricao = UCase(ModeloAtual.Descricao & " - " & DescricaoColuna & " - " & DescricaoLinha)
                                .Categoria = ModeloAtual.TipoArtigo

                                .IvaVenda_Codigo = ModeloAtual.CodIva

                                .UnidadeVenda = ModeloAtual.Unidade

                                .Familia = ModeloAtual.CodFamilia

                                ' gravar also receives the shared Referencia and the separate
                                ' column and row codes and descriptions.
                                .gravar(Referencia, CodigoColuna, DescricaoColuna, CodigoLinha, DescricaoLinha)

                            End With
                        End If
                    End If
                Next
            Next
        End If
        'TERMINAR BACKGROUNDWORKER
        BackgroundWorker1.ReportProgress(100, "")
        ' Hands the close request back to RunWorkerCompleted.
        Dim fecharNoFim As Boolean = e.Argument
        e.Result = fecharNoFim
        ' The flag is cleared even when nothing was ticked and no article was written.
        ALTERACOES = False
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' UserState carries the text built in DoWork. The final report sends an empty description
        ' at 100%.
        ProgressPanel1.Description = e.UserState.ToString
        ProgressPanel1.Caption = e.ProgressPercentage & "%"
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ProgressPanel1.Hide()
        GridControl1.Enabled = True
        RibbonControl1.Enabled = True

        Dim fechar As Boolean = e.Result

        If fechar Then
            Me.Close()
        End If
    End Sub

#End Region

    Private Sub GridControl1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles GridControl1.MouseDoubleClick

        Dim Hittest As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
        Hittest = GridView1.CalcHitInfo(e.Location)

        ' Clicking a variant column header sets every row in that column at once.
        If Hittest.InColumn Then

            If Hittest.Column.FieldName = "Código" OrElse Hittest.Column.FieldName = "Descrição" Then
                Exit Sub
            End If

            ' Stays False only if every cell in the column is ticked. So a fully ticked column is
            ' cleared, and any other column is ticked throughout.
            Dim ChechadosBoolean As Boolean = False
            For LinhaMatriz As Integer = 0 To GridView1.RowCount - 1

                Dim Checkado As Boolean = GridView1.GetRowCellValue(LinhaMatriz, Hittest.Column)


                If Checkado = False Then
                    ChechadosBoolean = True
                    Exit For
                End If

            Next

            For LinhaMatriz As Integer = 0 To GridView1.RowCount - 1
                GridView1.SetRowCellValue(LinhaMatriz, Hittest.Column, ChechadosBoolean)
            Next
        ElseIf Hittest.InRowCell Then
            ' Row toggling works only from the Descrição cell, so double-clicking an individual
            ' tick cell does not flip the whole row.
            If Hittest.Column.FieldName <> "Descrição" Then Exit Sub

            ' Same rule across the row: if every variant cell is ticked, all are cleared;
            ' otherwise all are ticked.
            Dim CheckadosBoolean As Boolean = False

            For Each Coluna As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns

                If Coluna.FieldName = "Código" OrElse Coluna.FieldName = "Descrição" Then
                Else

                    Dim Checkado As Boolean = GridView1.GetRowCellValue(Hittest.RowHandle, Coluna)

                    If Checkado = False Then
                        CheckadosBoolean = True
                        Exit For
                    End If

                End If
            Next

            For Each Coluna As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
                If Coluna.FieldName = "Código" OrElse Coluna.FieldName = "Descrição" Then
                Else
                    GridView1.SetRowCellValue(Hittest.RowHandle, Coluna, CheckadosBoolean)
                End If
            Next
        End If

    End Sub

#End Region

End Class

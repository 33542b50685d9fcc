' Declares the DevExpress controls of a production sheet form: lookup editors each declared next
' to a grid view, a stock tab page with its layout, labels, a button, an article grid and a bar
' export item. It also holds one production order object and an edit flag. The constructor calls
' InitializeComponent, and Dispose releases the designer's component container before the base
' form cleans up.
Imports BeTrace.FuncoesGlobais
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.DXErrorProvider
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FormFolhaProducao
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this partial class attach to these controls' events, and
    ''' assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents txtNumEnc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents glueTipoDoc As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevTipoDoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents glueOF As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevOF As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents glueSeccao As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevSeccao As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents glueExercicio As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevExercicio As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tnpStock As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents lblModelo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFamilia As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnAdicionarLinha As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents glueFamilia As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevFamilia As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents glueLinModelo As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevLinModelo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblOfStock As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents gcArtigosStock As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvArtigosStock As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblNumOfStock As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblNumOf As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnExportarEtiqueta As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' As a field initializer this runs once per form instance, before the constructor body, so the
    ''' object exists before InitializeComponent is called.
    ''' </summary>
    Dim OrdemProducao As New Class_RstFolhaProducao
    ''' <summary>
    ''' Starts as True; nothing shown here changes it.
    ''' </summary>
    Dim allowEdit As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False when the call comes from finalization, and then managed
            ' components must not be touched; components can be Nothing when no container was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

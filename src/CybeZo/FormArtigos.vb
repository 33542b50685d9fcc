Imports BeTrace
Namespace Global.CybeZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormArtigos
    Inherits DevExpress.XtraEditors.XtraForm

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer has added no non-visual components, so this
        ' check avoids a NullReferenceException. On the finalizer path (disposing False), managed
        ' objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class is disposed last, after the components this form owns. It must run even
        ' when disposing is False, so the finalizer path still reaches the base class.
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls. Renaming or removing one breaks
    ''' every handler and every designer statement that refers to it.
    ''' </summary>
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonStatusBar1 As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents btnNovo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGuardar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEliminar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnFechar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgFechar As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnPrimeiro As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgNavegacao As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnUltimo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAnterior As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSeguinte As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents dpnlLista As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblDescricao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDescricao As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblEquipamento As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents glueEquipamento As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevEquipamento As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LblEquipa As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents glueEquipa As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevEquipa As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtEquipamento As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtEquipa As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TabPane1 As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents tnpJogadores As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents tnpEncomendas As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents gcTamanhos As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvTamanhos As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcLinhas As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvLinhas As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblQtdStandart As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtQtdStandart As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnAdicionar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gbAdicionarEquipamento As DevExpress.XtraEditors.GroupControl
    Friend WithEvents glueCodJogador As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevCodJogador As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblDescCor As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDescModelo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblQtd As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTamanho As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCor As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblModelo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkGr As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblFamilia As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblNrJogador As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblNomeJogador As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCodjogador As DevExpress.XtraEditors.LabelControl
    Friend WithEvents glueFamilia As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevFamilia As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtQtd As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCor As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDescCor As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDescModelo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtModelo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNrJogador As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNomeJogador As DevExpress.XtraEditors.TextEdit
    Friend WithEvents glueTamanho As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevTamanho As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnAdicionarLinha As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnNovoIdEquipamento As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblIdEquipamento As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblIdEquipamentos As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' This list is public so code outside the form can read or fill it. It is not created here, so
    ''' it is Nothing until something assigns it.
    ''' </summary>
    Public LstArtigos As List(Of FormEncomendas.encomenda.modelo)
    ''' <summary>
    ''' The selected team is held as a string. Any key comparison is therefore textual, not numeric.
    ''' </summary>
    Dim _Equipa As String
    Dim _Equipamento As String
    ''' <summary>
    ''' This is a plain field, not the form's DialogResult property, so setting it does not close
    ''' the form or change what ShowDialog returns.
    ''' </summary>
    Dim _Estado As DialogResult
End Class
End Namespace

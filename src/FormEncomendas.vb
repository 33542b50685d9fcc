Imports BERules
Imports DevExpress.XtraPdfViewer.Commands
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports DevExpress.XtraEditors.Mask
Imports Eticadata.DB
Imports Eticadata.Tables
Imports Eticadata.EtiVersions
Imports Eticadata.Queries
Imports Eticadata.Log

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormEncomendas
    Inherits DevExpress.XtraEditors.XtraForm

    'Necessário pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Like each field in this block, it is declared Friend WithEvents with no initializer, so it
    ''' stays Nothing until assigned, and assigning a different instance moves any Handles-clause
    ''' handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' A BarButtonItem reports clicks through its ItemClick event rather than a Click event, so
    ''' handlers for it must handle ItemClick.
    ''' </summary>
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents tnpResumoJogador As DevExpress.XtraBars.Navigation.TabNavigationPage
    ''' <summary>
    ''' A GridControl shows rows only through a view such as a GridView, and these declarations do
    ''' not link any view to it.
    ''' </summary>
    Friend WithEvents gcResumoJogador As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvResumoJogador As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblExercicio As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' A GridLookUpEdit shows its popup rows through a GridView set in its Properties, and its
    ''' EditValue holds the selected row's value member, not the displayed text.
    ''' </summary>
    Friend WithEvents glueExercicio As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevExercicio As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblValorDescontos As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' TextEdit exposes Text as a String and EditValue as an Object, so code that reads a total as
    ''' a number must convert whichever of the two it uses.
    ''' </summary>
    Friend WithEvents txtTotalDesconto As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblTotal As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTotal As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblDesconto As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDesconto As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblSeccao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents glueSeccao As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevSeccao As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblMoeda As DevExpress.XtraEditors.LabelControl
    Friend WithEvents glueMoeda As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevMoeda As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblCondPag As DevExpress.XtraEditors.LabelControl
    Friend WithEvents glueCondPag As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevCondPag As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' MemoEdit keeps multi-line text, so its value can contain line breaks.
    ''' </summary>
    Friend WithEvents txtEstado_Obs As DevExpress.XtraEditors.MemoEdit
    ''' <summary>
    ''' When the editor is cleared its EditValue is Nothing, so code expecting a Date must check for
    ''' that before converting.
    ''' </summary>
    Friend WithEvents dtpEstado_Data As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblEstado As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' A TabNavigationPage holds the controls of one tab, and those controls are created whether or
    ''' not the tab is shown.
    ''' </summary>
    Friend WithEvents tnpERP As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents lblERP_Numero As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtERP_Numero As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblERP_TipoDoc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtERP_TipoDoc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblERP_Exercicio As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtERP_Exercicio As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblERP_Seccao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtERP_Seccao As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnRefreshCombos As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents lblValorIVA As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTotalIVA As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblNumeroIdentificativo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtStrNumero As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblValorLiquido As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTotalValorLiquido As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblValorMercadoria As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTotalMercadoria As DevExpress.XtraEditors.TextEdit
    Friend WithEvents glueEstados As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevEstados As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Checked returns a Boolean, while CheckState can also be Indeterminate when AllowGrayed is
    ''' enabled in its Properties.
    ''' </summary>
    Friend WithEvents chkConcluida As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnPreview As DevExpress.XtraBars.BarButtonItem

#Region "Parametros"

    ''' <summary>
    ''' This field has no initializer, so it is Nothing until code assigns it. Any member access
    ''' before that throws a NullReferenceException.
    ''' </summary>
    Private item As encomenda
    ''' <summary>
    ''' The list is not created here and stays Nothing until assigned. Calling Add, Count or IndexOf
    ''' before then throws. Once created, List(Of String) keeps insertion order and accepts
    ''' duplicate entries.
    ''' </summary>
    Private lst_navigation As List(Of String)

#End Region

#Region "Inicialização"

#End Region

End Class

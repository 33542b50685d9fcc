' Defines the designer-side part of the FormMapas class, a DevExpress XtraForm, together with the
' form-level state that the other parts of the partial class can read. It declares the grids, tree
' list, lookup editors, dock panel, layout groups, progress panels and BackgroundWorker components
' as designer-wired fields. It also creates the DataTables and lists the form holds for as long as
' it lives. The constructor builds the controls through InitializeComponent, and Dispose releases
' the components container before handing off to the base form.
Option Explicit On
Option Infer Off

Imports DevExpress.XtraTreeList.Nodes
Imports BeTrace.Lib.Export
Imports BETRACEDLL.Class_RstMapa
Imports BETRACEDLL.Class_Funcoes
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTreeList.Columns
Imports BeTrace.PrintModule
Imports DevExpress.XtraGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormMapas
    Inherits DevExpress.XtraEditors.XtraForm

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these fields as Friend WithEvents lets Handles clauses elsewhere in the partial
    ''' class attach to their events. If another control object is assigned to one of these fields,
    ''' those handlers move to the new object automatically.
    ''' </summary>
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcMapa As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvMapa As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents pnlButtons As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnAtualizar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSair As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents dpCriarMapa As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents dp_cpCriarMapa As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents txtNomeMapa As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblNomeMapa As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnCriar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents glueViews As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevViews As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents glueFamilia As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevFamilia As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblFamilia As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblView As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnExportar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlMapas As DevExpress.XtraTreeList.TreeList
    Friend WithEvents gbCaminhoMapa As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnGravar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkMostrarTodos As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents gcFiltros As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvFiltros As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents lcFiltros As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents lcgFiltros1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents gcFiltros1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnAplicarFiltros As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents glueColunaData As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevColunaData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dtpDataFim As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtpDataInicio As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblDataInicio As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblDataFim As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblColunaData As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcColunasIdentificadoras As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvColunasIdentificadoras As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcPerfis As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvPerfis As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtIdMapa As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblIdMapa As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridLookUpEdit1 As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblView1 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A BackgroundWorker runs its DoWork handler on a thread-pool thread, so that handler must not
    ''' touch any of the controls declared here. When the worker is started from the UI thread, its
    ''' ProgressChanged and RunWorkerCompleted events are raised back on that thread, where the
    ''' grids and panels can be updated.
    ''' </summary>
    Friend WithEvents bwGridMapa As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwTreeMapas As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwGridColunasIdent As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwGridFiltros As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwGridPermissoes As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwFiltros As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' These ProgressPanel fields sit next to the grids and tree in the layout. Their visibility is
    ''' switched by code outside this declaration block.
    ''' </summary>
    Friend WithEvents ppGridMapas As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents ppTreeMapas As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents ppFiltros As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents ProgressPanel1 As DevExpress.XtraWaitForm.ProgressPanel
    ''' <summary>
    ''' Several TabbedControlGroup fields are declared together with LayoutControlGroup pages. Any
    ''' page switching between them happens in code outside these declarations.
    ''' </summary>
    Friend WithEvents tabPermissoes As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents tnpPermissoesLoading As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tnpPermissoes As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ProgressPanel3 As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents tabGridFiltros As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents tnpGridFiltrosLoading As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tnpGridFiltros As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ProgressPanel2 As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents tabColunasIdentificadoras As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents tnpColunasIdentLoading As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents tnpColunasIdent As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents bwFiltros2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents tabFiltros As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents tnpFiltros As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents gbFiltros As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents hideContainerLeft As DevExpress.XtraBars.Docking.AutoHideContainer
    Friend WithEvents tnpFiltrosLoading As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' These three flags begin as False on every new form. They stay False until other code in the
    ''' partial class assigns them.
    ''' </summary>
    Private criar As Boolean = False
    Private alterar As Boolean = False
    Private eliminar As Boolean = False
    ''' <summary>
    ''' FiltroAplicado starts as a non-Nothing string, so string operations on it do not throw
    ''' before a value is assigned.
    ''' </summary>
    Private FiltroAplicado As String = String.Empty

    ''' <summary>
    ''' At class level, Dim means Private. Each form instance gets its own tables and lists. Field
    ''' initializers run before the constructor body, so these are already non-Nothing by the time
    ''' InitializeComponent runs or any event fires.
    ''' </summary>
    Dim TreeMapas As New DataTable
    Dim TreeVistas As New List(Of Vista)
    Dim Mapa As New DataTable
    Dim FiltrosData As New DataTable
    Dim Filtros As New List(Of Filtro)
    Dim Permissoes As New DataTable
    Dim ColunasIdent As New DataTable
    Dim GridFiltros As New DataTable

    ''' <summary>
    ''' InitializeComponent creates and wires every control declared above. No control field can be
    ''' used before this call returns, because until then each one is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs if disposing the
        ' components container throws.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' must not be touched then. The components container can also be Nothing if the
            ' designer never created it, so both conditions are checked before it is disposed.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Dispose releases the window handle and the child controls. It runs in both
            ' the disposing and finalizer paths.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

' Partial Windows Forms class that creates its controls in the constructor, releases its component
' container on disposal, and declares the DevExpress editors, grid, tab page, group boxes and
' buttons as fields along with one Boolean flag.
Imports System.ComponentModel
Imports BeTrace.Tables

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FormExpedicaoRececao_OLD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent runs before the constructor returns, so the controls are set up before
    ''' callers use the form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose (disposing True), never during
            ' finalization, and only when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running in Finally ensures the base form is disposed even if releasing components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents txtMatricula As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtIdDoc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblDataRececao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMatricula As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTipoDoc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblIdDoc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents glueTipoDoc As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevTipoDoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblIdDocumento As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtQtdRececioanda As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents tnpEquipa As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents gcEquipas As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_tvEquipas As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents gbModelosCorGR As GroupBox
    Friend WithEvents gbTamanhos As GroupBox
    Friend WithEvents btnAnterior As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSeguinte As DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' Each new form instance starts with this flag set to False.
    ''' </summary>
    Private recessaoSaved As Boolean = False
End Class

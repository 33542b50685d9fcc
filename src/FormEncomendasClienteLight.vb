' Declares the controls of a DevExpress form: two panels, a tab control with three pages, check
' and date editors, and several labels. Each control is held in a WithEvents field so event
' handlers can bind to it. The constructor runs InitializeComponent, and disposal releases the
' components container before the base form.
Imports BeTrace.Printing
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.Docs.Model.DocumentModel.Elements


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormEncomendasClienteLight
    Inherits DevExpress.XtraEditors.XtraForm

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses anywhere in the assembly attach to these controls'
    ''' events.
    ''' </summary>
    Friend WithEvents pnlConsulta As Panel
    Friend WithEvents pnlRegisto As Panel
    Friend WithEvents chkEntregue As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtpDataEntrega As DevExpress.XtraEditors.DateEdit
    Friend WithEvents chkArmazem As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblEntregue As Label
    Friend WithEvents lblEmArmazem As Label
    Friend WithEvents lblConcluida As Label
    Friend WithEvents lblInicioProd As Label


    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block still disposes the base form if releasing the components throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects are
            ' left alone; components may also be Nothing if it was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

' Designer-side part of a Windows Forms window that declares its DevExpress controls, a Boolean
' flag, a constructor that builds the layout and a Dispose override. The constructor must run
' before any control field is touched, and disposal releases the component container before the
' base form.
Imports BetraceDll
Imports System.Drawing.Printing
Imports Etiquetas
Imports BeTrace.ConstantesGlobais

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormExpedicaoRececao
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods elsewhere in this partial class handle these controls' events
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents btnAdicionar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblQtdAReceber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnReduzir As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAlterarLinha As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblLocalizacao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnLocalizacaoTodos As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblLoc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents btnModoPack As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkPackJogador As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtQtdRececionada As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents PdfViewEquipamento As DevExpress.XtraPdfViewer.PdfViewer
    Friend WithEvents lblFamJog As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblNumJog As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents txtSSCC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPickingSSCC As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' Starts False for each new form instance.
    ''' </summary>
    Dim recessaoSaved As Boolean = False

    ''' <summary>
    ''' Control fields stay Nothing until InitializeComponent assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if releasing the components throws.
        Try
            ' Only an explicit Dispose call releases the container, and only when one was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

' Designer-side partial of a Windows Forms form that declares its DevExpress controls (buttons,
' labels, check box, calculator edit, PDF viewer, layout panels) and a save flag, builds the
' controls in the constructor, and releases the component container on disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormExpedicaoRececao_new
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnLimparFiltros As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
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

    Private recessaoSaved As Boolean = False

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent runs, so any setup that
    ''' touches them must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form dispose itself even if releasing the container
        ' throws.
        Try
            ' The components container can be Nothing, and it is released only on an explicit
            ' Dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

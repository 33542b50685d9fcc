' Declares controls and form-level state for this form: a quantity text box, labels, a timer, a
' list of ERP document types, and the part code and weighing flag of a picked SSCC.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO.Ports
Imports DevExpress.XtraReports.UI
Imports BeTrace.Extensions.Extensions
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form2Expedicao
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TextBoxQtd As System.Windows.Forms.TextBox
    Friend WithEvents LabelTamanho As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents TimerBalanca As System.Windows.Forms.Timer
    Friend WithEvents LabelNecessarioPesagem As System.Windows.Forms.Label

    Dim BlnWait As Boolean

    Dim TpDocs As List(Of Class_ERP.TipoDocumento)

    ''' <summary>
    ''' Holds the part code of the picked SSCC; the next field holds its weighing flag.
    ''' </summary>
    Dim SSCCPicked_CodPeca As String
    Dim SSCCPicked_NecessitaPesagem As Boolean

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, not from finalization, and only
            ' if a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally, so the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

' Designer-side half of a Windows Forms form that declares its controls and its working lists, and
' releases its component container when the form is disposed.
Imports BetraceDLL
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.Data
Imports System.Data.OleDb
Imports DevExpress.Utils.Serialization
Imports DevExpress.XtraBars.Ribbon.ViewInfo
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraPrinting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormRst3Planeamento
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' The container is only disposed on an explicit Dispose call, not during finalization,
            ' and only if the designer created it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents picDesenho As PictureBox
    Friend WithEvents lblTamanhosDesenho As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lblHash As Label
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents tsbFinalizarOrdem As ToolStripButton
    Friend WithEvents btnMaqs As Button
    Friend WithEvents tss1 As ToolStripSeparator
    Friend WithEvents lblQtdFalta As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents chkMaquinas As CheckBox
    Friend WithEvents lblStamp As Label
    Friend WithEvents tsbAssociarProd As ToolStripButton
    Friend WithEvents chkUltimaProducao As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents cbEncomendas As ComboBox

    ''' <summary>
    ''' Class-level Dim fields are private, and these are declared without New, so they hold Nothing
    ''' until assigned.
    ''' </summary>
    Dim anos As List(Of String)
    Dim empresas As List(Of empresa)
    Dim docs As List(Of documento)
    Dim clientes As List(Of cliente)
    Dim camadas As List(Of camada)
    Dim maquinas As List(Of maquina)
    ''' <summary>
    ''' These byte arrays start as Nothing.
    ''' </summary>
    Private updateStampCab As Byte()
    Private updateStampLin As Byte()
    ''' <summary>
    ''' This list is separate from maquinas even though both hold maquina items.
    ''' </summary>
    Private maqs As List(Of maquina)

End Class

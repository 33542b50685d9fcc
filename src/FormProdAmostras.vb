' Designer-generated part of a Windows Forms form that declares its controls. These include a
' numeric keypad of buttons, quantity and drawing text boxes, year and version combo boxes, a
' history grid, and DevExpress date editors hosted in a layout control. The constructor builds the
' controls through InitializeComponent, and Dispose releases the designer's component container
' before the base form cleans up. The instance fields at the end hold an SSCC identifier pair and
' paging values that live as long as the form.
Imports System.Data.SqlClient
Imports BDLayer
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports BDLayer.DS_BD
Imports Eticadata.BaseCode
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormProdAmostras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field stays Nothing
    ''' until it has been called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is always disposed, even if disposing the
        ' component container throws.
        Try
            ' The container is only released on an explicit Dispose (disposing True), not from the
            ' finalizer. It is null-checked because a form with no designer components may never
            ' have created it.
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
    ''' WithEvents lets methods with Handles clauses in this partial class react to these controls'
    ''' events without wiring them by hand.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The ten digit buttons plus Delete and Clear make up the on-screen keypad laid out in
    ''' TableLayoutPanel1.
    ''' </summary>
    Friend WithEvents BtnTecladoDelete As System.Windows.Forms.Button
    Friend WithEvents BtnTeclado0 As System.Windows.Forms.Button
    Friend WithEvents BtnTecladoClear As System.Windows.Forms.Button
    Friend WithEvents BtnTeclado3 As System.Windows.Forms.Button
    Friend WithEvents BtnTeclado2 As System.Windows.Forms.Button
    Friend WithEvents BtnTeclado1 As System.Windows.Forms.Button
    Friend WithEvents BtnTeclado6 As System.Windows.Forms.Button
    Friend WithEvents BtnTeclado5 As System.Windows.Forms.Button
    Friend WithEvents BtnTeclado4 As System.Windows.Forms.Button
    Friend WithEvents BtnTeclado9 As System.Windows.Forms.Button
    Friend WithEvents BtnTeclado8 As System.Windows.Forms.Button
    Friend WithEvents BtnTeclado7 As System.Windows.Forms.Button
    Friend WithEvents TextBoxQtd As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxAno As System.Windows.Forms.ComboBox
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TextBoxNomeDesenho As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBoxArtigo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' gcHistorico is the grid control, and gc_gvHistorico is the GridView that defines how its
    ''' rows are shown.
    ''' </summary>
    Friend WithEvents gcHistorico As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvHistorico As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RadioGroup1 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBoxVersao As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBoxDesenhoTH As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxDesenho As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxDescricaoVersao As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBoxObsDesenho As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBoxNumOperadores As System.Windows.Forms.TextBox
    Friend WithEvents rgInicio As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents rgFim As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents Início As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Fim As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Each DateEdit is placed inside LayoutControl1 through its matching layout item (lciInicio,
    ''' lciFim), so moving or hiding a date editor means changing that item too.
    ''' </summary>
    Friend WithEvents deInicio As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lciInicio As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents deFim As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lciFim As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnVerMais As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents teVerMais As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label22 As Label
    Friend WithEvents TextBoxVersao As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents TextBoxQtdEnt As TextBox
    Friend WithEvents TextBoxQtdRec As TextBox

    ''' <summary>
    ''' IdSSCC starts at 0, and SSCC starts as an empty string rather than Nothing, so string
    ''' operations on it don't need a null check.
    ''' </summary>
    Dim IdSSCC As Integer
    Dim SSCC As String = String.Empty

    ''' <summary>
    ''' LoadSize (50) and Offset (0) are instance fields, so any change to them persists between
    ''' calls for as long as this form instance exists.
    ''' </summary>
    Dim LoadSize As Integer = 50
    Dim Offset As Integer = 0
End Class

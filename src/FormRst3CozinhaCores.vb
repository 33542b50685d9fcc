Imports System.Drawing.Printing
Imports BeTrace.FuncoesGlobais
Imports BeTrace.My.Resources
Imports BeTrace.ModuloImpressao
Imports Eticadata
Imports Eticadata.Movs
Imports Eticadata.Tables
Imports DevExpress.XtraPrinting
Imports BeTrace.GlobalVariables
Imports Eticadata.BaseCode.DB
Imports Eticadata.ERP.Documentos
Imports System.Threading.Thread

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any method with a Handles clause naming one of them
    ''' receives its events, and assigning a new object to the field moves those handlers from the
    ''' old object to the new one. Each field holds Nothing until code assigns it. LoteProd is a
    ''' grid column rather than a control, so it raises column events instead of mouse or keyboard
    ''' ones.
    ''' </summary>
    Friend WithEvents LoteProd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonImprimeProd As System.Windows.Forms.Button
    Friend WithEvents PanelQtdPlaneada As System.Windows.Forms.Panel
    Friend WithEvents ButtonValidaQtdPlaneada As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Button40 and Button44 through Button54 are numbered with a gap. Like every Friend field
    ''' here, they can be reached from any code in the same assembly, so renaming one means updating
    ''' every reference to it, including Handles clauses.
    ''' </summary>
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents Button53 As System.Windows.Forms.Button
    Friend WithEvents Button54 As System.Windows.Forms.Button
    ''' <summary>
    ''' A TextBox holds only text, so any quantity read from TextBoxQtdPlaneada has to be parsed,
    ''' and empty or non-numeric input must be handled wherever it is converted.
    ''' </summary>
    Friend WithEvents TextBoxQtdPlaneada As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LabelQtdPlaneada As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ButtonCancelaQtdPlaneada As System.Windows.Forms.Button
    ''' <summary>
    ''' A TabPage appears only after it is added to a TabControl's TabPages collection; declaring
    ''' the field does not place it anywhere.
    ''' </summary>
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxSSCC As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ButtonQuebra As System.Windows.Forms.Button
    Friend WithEvents ButtonConsumoProducao As System.Windows.Forms.Button
    Friend WithEvents ButtonEliminaDesperdicio As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ButtonCancelaBaixa As System.Windows.Forms.Button
    Friend WithEvents ButtonValidaBaixa As System.Windows.Forms.Button
    Friend WithEvents LabelQtdAtual As System.Windows.Forms.Label
    Friend WithEvents LabelQtdBalde As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls inside a Panel or GroupBox move, hide and show together with their container, so
    ''' setting Visible on PanelRstEtiqueta or on one of these group boxes affects every label
    ''' inside it.
    ''' </summary>
    Friend WithEvents PanelRstEtiqueta As System.Windows.Forms.Panel
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelRstArmazem As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents LabelRstCodArtigo As System.Windows.Forms.Label
    Friend WithEvents LabelRstQtd As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents LabelRstLote As System.Windows.Forms.Label
    ''' <summary>
    ''' This name contains a non-ASCII letter. The file must stay in an encoding that preserves it,
    ''' or the declaration will no longer match the places that use the name.
    ''' </summary>
    Friend WithEvents LabelRstRequezição As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents LabelRstEncomenda As System.Windows.Forms.Label
    Friend WithEvents LabelRstDataValidade As System.Windows.Forms.Label
    Friend WithEvents LabelRstSSCC As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelRstSSCCOld As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents LabelRstDescritivo As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelRstEliminado As System.Windows.Forms.Label
    Friend WithEvents LabelRstCodBarSSCC As System.Windows.Forms.Label
    Friend WithEvents LabelRstEtiNomeEmpresa As System.Windows.Forms.Label
    ''' <summary>
    ''' This field uses the unqualified name Button, which resolves through the imported namespaces.
    ''' Adding another Imports that also declares a type named Button would make this declaration
    ''' ambiguous.
    ''' </summary>
    Friend WithEvents ButtonAsocciar As Button
    ''' <summary>
    ''' These two fields go back to fully qualified names. Both forms refer to the same control
    ''' types.
    ''' </summary>
    Friend WithEvents LabelPesoAssociado As System.Windows.Forms.Label
    ''' <summary>
    ''' The order in which fields are declared has no effect on layout, tab order or z-order. Those
    ''' come from each control's properties and from the order in which controls are added to their
    ''' parent.
    ''' </summary>
    Friend WithEvents Label56 As System.Windows.Forms.Label


    ''' <summary>
    ''' A class-level Dim is Private in Visual Basic, so these fields are reachable only inside this
    ''' class. The Point starts at (0, 0) and both integers start at 0 until code assigns them.
    ''' </summary>
    Dim CursorPosition As Point

End Class

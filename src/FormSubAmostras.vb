' Designer-generated half of a partial Windows Forms form, declaring its labels, print button and
' two combo boxes, plus private state fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FormSubAmostras
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods elsewhere in the class handle these controls' events with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents Label74 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents BtnImprimir As Button
    Friend WithEvents Label84 As Label
    Friend WithEvents CbInfoCertificacao As ComboBox
    Friend WithEvents LblParImpPapelProtecao As Label
    Friend WithEvents CbParImpPapelProtecao As ComboBox

    ''' <summary>
    ''' Nothing here assigns these, so they start at 0 and False.
    ''' </summary>
    Private IdDesenho As Integer
    Private clickedButtonId As Integer
    Private isPrimeiraVersao As Boolean
    Private isEdit As Boolean
End Class

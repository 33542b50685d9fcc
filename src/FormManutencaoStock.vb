' Designer-generated part of a DevExpress XtraForm that declares its component container, a check
' editor, a label and three Boolean flags.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FormManutencaoStock
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkEtiquetasUnitarias As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblImprimirUnitario As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes these fields Private, and each starts as False.
    ''' </summary>
    Dim criar, alterar, eliminar As Boolean

End Class

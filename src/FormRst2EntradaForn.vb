' Declares the controls and state fields of a Windows Forms dialog. Three parameter rows each pair
' a label with radio buttons, set beside two checkboxes, a tooltip and loose labels. Three further
' fields hold a flag, a label-printer choice and an ERP order movement object.
Imports DevExpress.XtraReports.UI
Imports Eticadata.ERP
Imports Eticadata.Tables
Imports Eticadata.BaseCode
Imports Eticadata.Generics
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormRst2EntradaForn
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls' events through Handles clauses, and
    ''' Friend exposes them to code in the same assembly.
    ''' </summary>
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label_Parametro3 As System.Windows.Forms.Label
    Friend WithEvents RadioButton3_sim As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3_nao As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxP2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label_Parametro2 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2_sim As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Parameter 2 offers four radio choices, while parameters 1 and 3 declare only two each.
    ''' </summary>
    Friend WithEvents RadioButton2_na As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2_nao2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2_nao1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxP1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label_Parametro1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1_sim As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1_nao As System.Windows.Forms.RadioButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CrystalClearCheckBoxCertificado As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBox_Gots As CheckBox

    ''' <summary>
    ''' Starts as False until some code assigns it.
    ''' </summary>
    Dim encIntegrada As Boolean

    ''' <summary>
    ''' Impressora de etiquetas pequena ou grande
    ''' </summary>
    Dim etiquetapequena As Integer

    ''' <summary>
    ''' Stays Nothing until assigned, so member access before then throws NullReferenceException.
    ''' </summary>
    Private MovEncom As Eticadata.ERP.MovEncomenda

End Class

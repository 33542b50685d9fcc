Imports BEMovs
Imports BeTrace.Settings
Imports BETemplates
Imports BETemplates.Templates
Imports BeTrace.Rasteabilidade
Imports System.Data.SqlClient
Imports BeTrace.BETypes
Imports BeTrace.BETypes.PALETES.BackEnd
Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form2Entradas
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The Windows Forms Designer maintains this partial declaration, and edits made by hand here
    ''' can be overwritten when the form is next saved in the designer. Rename or retype controls
    ''' through the designer so that Handles clauses naming them stay valid.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' With Friend access this field can be reached from any code in the same assembly, not only
    ''' from this form. A rename therefore has to be carried to every reference, including those
    ''' outside the designer.
    ''' </summary>
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonRstSair As System.Windows.Forms.Button
    ''' <summary>
    ''' The buttons in this group mix descriptive names with bare numbered ones. A numbered name
    ''' tells nothing of what the button does, so look up its Handles clause before reusing or
    ''' renaming it.
    ''' </summary>
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents ButtonRstEliminaSSCC As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ButtonRstPrint As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Every TextBox here exposes its Text as a String. Any use of it as a number or as a code must
    ''' parse or validate it first.
    ''' </summary>
    Friend WithEvents TextBoxRstArmProd As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A FlowLayoutPanel places its children in the order of its Controls collection and wraps them
    ''' by default. The order in which controls are added therefore decides where each one appears.
    ''' </summary>
    Friend WithEvents FlowLayoutPanelRst2Lotes As System.Windows.Forms.FlowLayoutPanel
    ''' <summary>
    ''' While AllowUserToAddRows is True, which is the default, Rows ends with a placeholder row.
    ''' Loops over Rows should skip any row whose IsNewRow is True.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' These quantity labels hold their values only as text. Arithmetic between them must convert
    ''' Text back to a number, and a culture-dependent format can change how it parses.
    ''' </summary>
    Friend WithEvents LabelRstQtdConcluida As System.Windows.Forms.Label
    Friend WithEvents LabelRstQtdEmFalta As System.Windows.Forms.Label
    Friend WithEvents LabelRstQtdOrdemProd As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstLinha As System.Windows.Forms.TextBox
    Friend WithEvents PanelRSTParametrosSSCC As System.Windows.Forms.Panel
    Friend WithEvents LabelRstGeralPrecoCusto As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralSSCCMisto As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralNatureza As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralEstadoSSCC As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralTipoSSCC As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' LabelRstGeral03 and LabelRstGeral04 carry a number but no descriptive suffix. Neither number
    ''' appears in the identifier list below, so find what each shows from the code that sets its
    ''' Text.
    ''' </summary>
    Friend WithEvents LabelRstGeral04 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral03 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' Same GS1 naming as the block further down. 15 and 17 are the two date identifiers, which is
    ''' why these labels are named as minimum and maximum validity.
    ''' </summary>
    Friend WithEvents LabelRstGeral17DataMaxValidade As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the LabelRstGeral names, the number in a plain LabelNN name is not covered by the
    ''' identifier rule given below. Label29 sitting between the two date labels says nothing about
    ''' validity.
    ''' </summary>
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral15DataMinValidade As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral30Quantidade As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral22HIBCC As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral21NumeroSerie As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral20VarianteProduto As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral37QtdUnidades As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralLinhaProducao As System.Windows.Forms.Label
    ''' <summary>
    ''' From here down to the quantity fields, the value labels have descriptive names with no
    ''' number, so the GS1 numbering rule below does not apply to them.
    ''' </summary>
    Friend WithEvents LabelRstGeralContemLinhasSSCC As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralUser As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralDataRegisto As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralPeso As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralCodTipoMovimento As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralCodLocalArm As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralQtdUnPorCaixa As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralQuantidadeEmUnidades As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralQuantidadeActual As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralQuantidadeReservada As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralQuantidadeInicial As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralModulo As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral422PaisOrigem As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral403CodRota As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral402NumEncomenda As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral401NumConsignacao As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral400NumRequesicao As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' From here to LabelRstGeral14, each value label carries only a number and no suffix. The name
    ''' alone does not say which field it shows.
    ''' </summary>
    Friend WithEvents LabelRstGeral41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral19 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral18 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral16 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral14 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral13DataEmbalagem As System.Windows.Forms.Label
    ''' <summary>
    ''' The production and packing dates are shown as Label text, so their format is whatever the
    ''' assigning code used. Reading them back needs that same format.
    ''' </summary>
    Friend WithEvents LabelRstGeral11DataProducao As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral10Lote As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral02EAN As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeral01GTIN As System.Windows.Forms.Label
    ''' <summary>
    ''' The numeric part of these label names matches the GS1 application identifier of the field
    ''' shown: 00 SSCC, 01 GTIN, 02, 10 lot, 11 production date, 13 packing date, 15, 17, 20, 21
    ''' serial, 22, 30, 37, 400 to 403, 41 and 422. Keep a number in step with its identifier when
    ''' renaming.
    ''' </summary>
    Friend WithEvents LabelRstGeral00SSCC As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralArtigoId As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' The identifier contains the accented letter ç, which Visual Basic accepts in names. Every
    ''' reference must use the same spelling, and the source file's encoding must preserve the
    ''' character.
    ''' </summary>
    Friend WithEvents LabelRstGeralDescrição As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabelRstGeralCodigoArtigo As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRst2CodArmazem As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A DateTimePicker's Value is a non-nullable DateTime, so it always holds some date. An
    ''' untouched picker cannot be told apart from a chosen date unless ShowCheckBox and Checked are
    ''' used.
    ''' </summary>
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerRst2Validade As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRst2Lote As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' A quantity typed here arrives as text. Empty or non-numeric input must be rejected or
    ''' defaulted before the value is used in a calculation.
    ''' </summary>
    Friend WithEvents TextBoxRst2Qtd As System.Windows.Forms.TextBox
    Friend WithEvents LabelRst2DescArtProd As System.Windows.Forms.Label
    Friend WithEvents LabelRst2CodigoArtigoProduzido As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstNumOrdemProducao As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Declaration order here has no effect on parenting or layout. Which panel of the split holds
    ''' a control is set when the control is added to that panel's Controls.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Controls on a TabPage that is not selected still exist and keep their values. Switching tabs
    ''' therefore does not clear anything entered on another page.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' This field and those after it name their types without the System.Windows.Forms prefix, so
    ''' they resolve through the imports in effect. A type called Label, Button or Timer in an
    ''' imported namespace would make the name ambiguous or bind it to that type.
    ''' </summary>
    Friend WithEvents Label67 As Label
    Friend WithEvents Label68 As Label
    ''' <summary>
    ''' Neither combo box has a selection until one is made or set in code. Until then SelectedIndex
    ''' is -1 and SelectedItem is Nothing, which any code reading them must allow for.
    ''' </summary>
    Friend WithEvents ComboBoxNumEnc As ComboBox
    Friend WithEvents ComboBoxExercicio As ComboBox
    Friend WithEvents LabelIdCabEntrada As Label
    Friend WithEvents Panel3 As Panel
    ''' <summary>
    ''' The three panels of this group share the FlowLayoutPanel ordering rule, so entries appear in
    ''' the order they were added. Removing them through Controls.Clear does not dispose them.
    ''' </summary>
    Friend WithEvents FlowLayoutPanelEncomendas As FlowLayoutPanel
    Friend WithEvents FlowLayoutPanelArtigos As FlowLayoutPanel
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents FlowLayoutPanelDesenhos As FlowLayoutPanel
    Friend WithEvents FlowLayoutPanelPartidas As FlowLayoutPanel
    Friend WithEvents TextBoxPartida As TextBox
    Friend WithEvents Label69 As Label
    Friend WithEvents Label71 As Label
    Friend WithEvents Label70 As Label
    ''' <summary>
    ''' Button32 follows the bare numbered naming of the buttons above, so its purpose is found only
    ''' through its handler.
    ''' </summary>
    Friend WithEvents Button32 As Button
    ''' <summary>
    ''' Comparing this weight with the reference or base weight needs all of them parsed. The
    ''' decimal separator that is accepted depends on the culture used by the parse.
    ''' </summary>
    Friend WithEvents TextBoxPeso As TextBox
    Friend WithEvents LabelPeso As Label
    Friend WithEvents TextBoxPesoRef As TextBox
    Friend WithEvents LabelPesoRef As Label
    ''' <summary>
    ''' btnPalete and btnCarro use a different prefix from the other buttons. Search by their exact
    ''' names when tracing their handlers.
    ''' </summary>
    Friend WithEvents btnPalete As Button
    Friend WithEvents btnCarro As Button
    ''' <summary>
    ''' Like every Label here, this one shows only its Text, and its Visible state is separate.
    ''' Whatever decides that weighing is needed must set one or both explicitly.
    ''' </summary>
    Friend WithEvents LabelNecessarioPesagem As Label
    Friend WithEvents TextBoxPesoBase As TextBox
    Friend WithEvents LabelPesoBase As Label
    ''' <summary>
    ''' As a WithEvents field, the timer's Tick can be handled by a Handles clause. Replacing the
    ''' instance moves that handling to the new timer and leaves the old one unhandled.
    ''' </summary>
    Friend WithEvents TimerBalanca As Timer

    ''' <summary>
    ''' This holds the state of the record currently being handled, per form instance and visible
    ''' only inside this class. Until assigned, IdSSCC is 0 and SSCC is Nothing, not an empty
    ''' string, so a check for an unset code must allow for Nothing.
    ''' </summary>
    Private IdSSCC As Integer
    ''' <summary>
    ''' The Visual Basic = operator treats Nothing as equal to an empty string. Calling an instance
    ''' member such as Trim or Length on an unassigned value still throws a NullReferenceException.
    ''' </summary>
    Private SSCC As String
End Class

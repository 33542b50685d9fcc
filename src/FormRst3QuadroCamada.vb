' Declares the controls of a Windows Forms window: a split container, table and flow layout
' panels, group boxes, buttons, text boxes, combo boxes, two picture boxes, a tooltip and
' DevExpress grid pieces, plus one Boolean state flag. Control fields start as Nothing, as any
' reference field does, and New runs InitializeComponent before anything else. Dispose releases
' the components container before passing cleanup to the base Form.
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormRst3QuadroCamada
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly. WithEvents lets
    ''' handlers bound with a Handles clause follow the field, so assigning a new control to a field
    ''' moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents BtnAdicionarQuadro As System.Windows.Forms.Button
    Friend WithEvents BtnEliminarQuadro As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    ''' <summary>
    ''' This field is typed as Button, not Label, so it has button behaviour such as Click and
    ''' keyboard focus, whatever its name says.
    ''' </summary>
    Friend WithEvents LabelCamadaNome As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanelRstCamadas As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelRstCamadaInfo As System.Windows.Forms.Label
    Friend WithEvents LabelRstQuadro As System.Windows.Forms.Label
    Friend WithEvents GroupBoxCabecalho As System.Windows.Forms.GroupBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents ComboBoxRstTipoQuadro As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxRstAltura As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxRstLargura As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstObservacoes As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxDetalhes As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxCamadas As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabelRstUserCamada As System.Windows.Forms.Label
    Friend WithEvents GroupBoxVersoes As System.Windows.Forms.GroupBox
    Friend WithEvents FlowLayoutPanelRstVersoes As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxRstNomeCli As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxRstCodCli As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstDescDesenho As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxRstCodDesenho As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstObs As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelRstLargDesenho As System.Windows.Forms.Label
    Friend WithEvents LabelRstAltDesenho As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelVersaoDuplicada As System.Windows.Forms.Label
    Friend WithEvents CheckBoxDuplicadoGravura As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstAngulo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstNumLinhas As System.Windows.Forms.TextBox
    Friend WithEvents FlowLayoutPanelDesenhosPercentagem As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ComboBoxDesenhoPrincipal As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxQuadros As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' GridControl is the DevExpress grid host. gvQuadros is a GridView, the view type that lays
    ''' rows out as a table inside such a host.
    ''' </summary>
    Friend WithEvents gcQuadros As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvQuadros As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Each gvQuadro_ field is a GridColumn. A column shows data only after it is in a view's
    ''' Columns collection and its FieldName matches a field of the bound data.
    ''' </summary>
    Friend WithEvents gvQuadro_intId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvQuadro_intIdProcesso As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvQuadro_intIdTpQuadro As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvQuadro_fltAlturaQuadro As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvQuadro_fltLarguraQuadro As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvQuadro_intNumLinhas As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvQuadro_StrAngulo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvQuadro_StrObsQuadro As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvQuadro_StrUserRegisto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvQuadro_DtmDataRegisto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvQuadro_StrUserEliminado As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvQuadro_DtmDataEliminado As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvQuadro_BitEliminado As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Despite the gc prefix, this is a GridLookUpEdit, an editor with a dropdown, not a
    ''' GridControl. A GridLookUpEdit shows its dropdown rows through a GridView, such as the one
    ''' declared next.
    ''' </summary>
    Friend WithEvents gcQuadrosMotivos As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gvQuadrosMotivos As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcQuadrosMotivos_Id As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcQuadrosMotivos_Motivo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcQuadrosMotivos_Inativo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents gvQuadro_strMotivo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvQuadro_IntIdMotivo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvQuadro_StrCodTpQuadro As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBoxQuadrosObservacoes As System.Windows.Forms.TextBox
    Friend WithEvents gvQuadro_StrObservacoes As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Dim at class level makes a Private instance field. Each new form starts with False, and
    ''' nothing in this class sets it to anything else.
    ''' </summary>
    Dim VersaoFinalizada As Boolean = False

    ''' <summary>
    ''' Parameterless constructor. Any code that touched the control fields before
    ''' InitializeComponent runs would find Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs if disposing the components throws, so
        ' the base Form's resources are still released.
        Try
            ' disposing is False when the call comes from the finalizer. Managed objects must not
            ' be touched then, so only the base cleanup runs. A Nothing container is skipped in
            ' the same way, which avoids a NullReferenceException.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

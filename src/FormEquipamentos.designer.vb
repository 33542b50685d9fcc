<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEquipamentos
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgEdicao As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar1 As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents btnNovo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGuardar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEliminar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnFechar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgFechar As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnPrimeiro As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgNavegacao As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnUltimo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAnterior As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSeguinte As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents dpnlLista As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblCodigo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents glueEquipa As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevEquipa As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblDescricao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDescricao As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCodigo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dpnlGrelha As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents ControlContainer1 As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents chkInativo As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkLinGuardaRedes As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents glueLinModelo As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevLinModelo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblLinModelo As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents glueLinFamilia As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevLinFamilia As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblLinFamilia As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents gcModelo As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvModelo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnConfirmar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkLinInativo As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LblEquipa As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents glueLinCor As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevLinCor As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblCor As DevExpress.XtraEditors.LabelControl
    Friend WithEvents glueLinGrelha As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevLinGrelha As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblGrelha As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcLista As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvLista As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblAlternativo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkAlternativo As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnNovoModelo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlpModelos As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnPDF As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents hideContainerRight As DevExpress.XtraBars.Docking.AutoHideContainer
End Class

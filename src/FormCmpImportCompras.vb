' Holds the designer half of a Windows form together with the state that its other methods share.
' That state covers two grids of strings with their counters, lists of lookup records, the record
' chosen from each list, two sets of column positions and a pair of status colours. The
' constructor must run InitializeComponent before anything touches the controls. Dispose releases
' the component container before handing off to the base form.
Imports Eticadata.Generics
Imports Eticadata.Tables
Imports Eticadata.ERP
Imports Eticadata.Movs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormCmpImportCompras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates the controls, so any setup that reads or changes them has to
    ''' come after this call.
    ''' </summary>
    Public Sub New()

        ' Esta chamada é requerida pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().

    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form is still disposed if releasing the container
        ' throws.
        Try
            ' components can be Nothing, and managed objects are released only when disposing is
            ' True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so each grid is 2 rows by 100 columns, with indices
    ''' 0 to 1 and 0 to 99.
    ''' </summary>
    Dim campos(1, 99) As String
    Dim camposArtigo(1, 99) As String

    Dim countColunas As Integer
    Dim countColunasArtigo As Integer

    Dim Fornecedores As New List(Of Class_CmpFornecedores)
    Dim TiposDocumento As New List(Of Class_CmpTiposDocumentos)
    Dim Perfis As New List(Of Class_CmpPerfisImportacao)
    Dim Familias As New List(Of Class_CmpFamilias)
    Dim Categorias As New List(Of Class_CmpCategorias)
    Dim TaxasIVA As New List(Of Class_CmpTaxasIVA)
    Dim Medidas As New List(Of String)
    Dim Seccoes As New List(Of String)
    Dim Exercicios As New List(Of String)
    Dim Armazens As New List(Of Class_CmpArmazens)

    ''' <summary>
    ''' Each record selection starts as a new empty instance rather than Nothing, so its members can
    ''' be read before any choice is made. The three String selections do start as Nothing.
    ''' </summary>
    Dim selected_fornecedor As New Class_CmpFornecedores
    Dim selected_documento As New Class_CmpTiposDocumentos
    Dim selected_perfil As New Class_CmpPerfisImportacao
    Dim selected_familia As New Class_CmpFamilias
    Dim selected_categoria As New Class_CmpCategorias
    Dim selected_taxaIVA As New Class_CmpTaxasIVA
    Dim selected_medida As String
    Dim selected_seccao As String
    Dim selected_exercicio As String
    Dim selected_armazem As New Class_CmpArmazens

    ''' <summary>
    ''' Column positions start at -1, which no zero-based index can equal, so -1 is distinguishable
    ''' from column 0.
    ''' </summary>
    Dim file_reffornecedor As Integer = -1
    Dim file_barcode As Integer = -1
    Dim file_desc As Integer = -1
    Dim file_qtd As Integer = -1
    Dim file_preco As Integer = -1
    Dim file_iva As Integer = -1
    Dim file_medida As Integer = -1
    Dim file_desconto1 As Integer = -1
    Dim file_desconto2 As Integer = -1
    Dim file_desconto3 As Integer = -1
    Dim file_total As Integer = -1
    Dim file_PVP As Integer = -1

    ''' <summary>
    ''' A second set with the same -1 start, covering six of the twelve kinds in the set above.
    ''' </summary>
    Dim art_reffornecedor As Integer = -1
    Dim art_barcode As Integer = -1
    Dim art_desc As Integer = -1
    Dim art_iva As Integer = -1
    Dim art_medida As Integer = -1
    Dim art_PVP As Integer = -1

    ''' <summary>
    ''' Keeping both shades in fields means changing them here affects every place that uses these
    ''' fields.
    ''' </summary>
    Dim colour_ok As Color = Color.YellowGreen
    Dim colour_error As Color = Color.IndianRed

End Class

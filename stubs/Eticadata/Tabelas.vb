' Stands in for the ERP API's master tables (Eticadata.ERP: EtiAplicacao.Tabelas.*): items, references, categories,
' families, suppliers, customers, VAT rates, warehouses, units, currencies, grids, fiscal years and sections.
' Each table keeps its records in memory; Find hands out a copy, or a new record flagged IsNew when the code is
' unknown, and Update stores a copy or reports in EtiErrorCode/EtiErrorDescription why it could not.
Imports System.Data
Imports System.Drawing

Namespace Eticadata.ERP

    ''' <summary>What every record and document carries: whether it is new, and the errors and warnings of the last
    ''' validation or save.</summary>
    Public MustInherit Class ObjetoERP
        Public Property IsNew As Boolean = True
        Public Property EtiErrorCode As String = ""
        Public Property EtiErrorDescription As String = ""
        Public Property EtiErrorDescription_IS As String = ""
        Public Property EtiErrorLine As Integer
        Public Property EtiWarningCode As String = ""
        Public Property EtiWarningDescription As String = ""
        Public Property EtiWarningLine As Integer

        Friend Sub LimpaErros()
            EtiErrorCode = "" : EtiErrorDescription = "" : EtiErrorDescription_IS = "" : EtiErrorLine = 0
            EtiWarningCode = "" : EtiWarningDescription = "" : EtiWarningLine = 0
        End Sub

        Friend Function Falha(codigo As String, descricao As String, Optional linha As Integer = 0) As Boolean
            EtiErrorCode = codigo : EtiErrorDescription = descricao : EtiErrorLine = linha
            Return False
        End Function
    End Class

    Public MustInherit Class EntidadeERP
        Inherits ObjetoERP
        Public Property Codigo As String = ""
        Public Property Descricao As String = ""

        Public Function Validate() As Boolean
            LimpaErros()
            Dim motivo As String = Falta()
            Return motivo = "" OrElse Falha("VALIDACAO", motivo)
        End Function

        ''' <summary>Why the record can't be saved, or "".</summary>
        Friend Overridable Function Falta() As String
            If String.IsNullOrWhiteSpace(Codigo) Then Return "O código é obrigatório."
            Return ""
        End Function

        Friend Overridable Function Copia() As EntidadeERP
            Return CType(MemberwiseClone(), EntidadeERP)
        End Function
    End Class

    Friend Module Listas
        ''' <summary>Item i (from 0) of the list, adding new items up to it.</summary>
        Friend Function Garante(Of T)(lista As List(Of T), i As Integer, novo As Func(Of T)) As T
            If i < 0 Then Throw New ArgumentOutOfRangeException(NameOf(i))
            While lista.Count <= i
                lista.Add(novo())
            End While
            Return lista(i)
        End Function

        Friend Function CopiaImagem(img As Image) As Image
            Return If(img Is Nothing, Nothing, New Bitmap(img))
        End Function
    End Module

    ''' <summary>A table of records by code (codes compare without regard to case, as in the ERP database).</summary>
    Public Class TabelaBD(Of T As {EntidadeERP, New})
        Private ReadOnly Registos As New Dictionary(Of String, T)(StringComparer.OrdinalIgnoreCase)

        Private Shared Function Chave(codigo As Object) As String
            If codigo Is Nothing OrElse IsDBNull(codigo) Then Return ""
            Return CStr(codigo).Trim()
        End Function

        ''' <summary>The record with this code, or a new one (IsNew) that carries the code.</summary>
        Public Function Find(codigo As Object) As T
            SyncLock Registos
                Dim r As T = Nothing
                If Registos.TryGetValue(Chave(codigo), r) Then Return CType(r.Copia(), T)
            End SyncLock
            Dim novo As New T
            novo.Codigo = Chave(codigo)
            Return novo
        End Function

        Public Function GetNew() As T
            Return New T
        End Function

        Public Sub Update(obj As T)
            SyncLock Registos
                If Not obj.Validate() Then Return
                Dim k As String = Chave(obj.Codigo)
                If obj.IsNew AndAlso Registos.ContainsKey(k) Then
                    obj.Falha("DUPLICADO", "Já existe um registo com o código " & k & ".")
                    Return
                End If
                obj.IsNew = False
                Registos(k) = CType(obj.Copia(), T)
            End SyncLock
        End Sub

        Public Sub Delete(obj As T)
            obj.LimpaErros()
            Dim k As String = Chave(obj.Codigo)
            Dim guardado As T = Nothing
            SyncLock Registos
                Registos.TryGetValue(k, guardado)
            End SyncLock
            If guardado Is Nothing Then
                obj.Falha("INEXISTENTE", "Não existe registo com o código " & k & ".")
                Return
            End If
            ' Checked outside the lock: it looks into the documents, which look into this table when saved.
            Dim motivo As String = NaoApagavel(guardado)
            If motivo <> "" Then
                obj.Falha("EM_USO", motivo)
                Return
            End If
            SyncLock Registos
                Registos.Remove(k)
            End SyncLock
        End Sub

        ''' <summary>Why the record can't be deleted, or "".</summary>
        Protected Overridable Function NaoApagavel(obj As T) As String
            Return ""
        End Function

        ''' <summary>Code and description of every record, by code.</summary>
        Public Function GetLista() As DataView
            Return Lista(Nothing, "Codigo", "Descricao")
        End Function

        Protected Function Todos() As List(Of T)
            SyncLock Registos
                Return Registos.Values.OrderBy(Function(r) r.Codigo, StringComparer.OrdinalIgnoreCase).ToList()
            End SyncLock
        End Function

        ''' <summary>The named properties of the records that pass the filter, one row each, in code order.</summary>
        Protected Function Lista(filtro As Func(Of T, Boolean), ParamArray colunas() As String) As DataView
            Dim dt As New DataTable
            For Each c In colunas
                dt.Columns.Add(c, GetType(Object))
            Next
            For Each r In Todos()
                If filtro IsNot Nothing AndAlso Not filtro(r) Then Continue For
                dt.Rows.Add(colunas.Select(Function(c) CallByName(r, c, CallType.Get)).ToArray())
            Next
            Return dt.DefaultView
        End Function
    End Class

    Public Class Artigo
        Inherits EntidadeERP
        Public Property CodigoInterno As Integer
        Public Property TipoArtigo As String = ""
        Public Property CodigoCategoria As String = ""
        Public Property CodigoTaxaIvaCompra As String = ""
        Public Property CodigoTaxaIvaVenda As String = ""
        Public Property CodigoTaxaIvaVenda2 As String = ""
        Public Property AbrevMedCmp As String = ""
        Public Property AbrevMedVnd As String = ""
        Public Property AbrevMedStk As String = ""
        Public Property NaoAfectaIntrastat As Boolean
        Public Property RetencaoIRS As Boolean
        Public Property NaoMovStk As Boolean
        Public Property DispAPV As Boolean = True
        Public Property Lotes As Boolean
        Public Property TipoComposicao As Integer
        Public Property Observacoes As String = ""
        Public Property CodigoBarras As String = ""
        Public ReadOnly Property PrecosVenda As New PrecosVendaArtigo

        Private _familias As New List(Of String)
        Private _componentes As New List(Of ComponenteArtigo)
        Private _imagem As Image

        ''' <summary>The picture is kept as a copy, so the caller may dispose the one it gave.</summary>
        Public Property ImagemNet As Image
            Get
                Return _imagem
            End Get
            Set(value As Image)
                _imagem = CopiaImagem(value)
            End Set
        End Property

        ''' <summary>Family code at a level (from 0).</summary>
        Public Property Familia(nivel As Integer) As String
            Get
                Return If(nivel >= 0 AndAlso nivel < _familias.Count, _familias(nivel), "")
            End Get
            Set(value As String)
                Garante(_familias, nivel, Function() "")
                _familias(nivel) = value
            End Set
        End Property

        ''' <summary>Sales price i (from 0), that is line i + 1 of PrecosVenda; 0 when there is none.</summary>
        Public ReadOnly Property Preco(i As Integer) As Double
            Get
                Return If(i >= 0 AndAlso i < PrecosVenda.Count, PrecosVenda.Linha(i + 1).Preco, 0)
            End Get
        End Property

        ' Bill of materials, component i from 0.
        Public Property NumeroComponente(i As Integer) As Integer
            Get
                Return Componente(i).Numero
            End Get
            Set(value As Integer)
                Componente(i).Numero = value
            End Set
        End Property

        Public Property Calculo(i As Integer) As Integer
            Get
                Return Componente(i).Calculo
            End Get
            Set(value As Integer)
                Componente(i).Calculo = value
            End Set
        End Property

        Public Property CodigoArmazem(i As Integer) As String
            Get
                Return Componente(i).CodigoArmazem
            End Get
            Set(value As String)
                Componente(i).CodigoArmazem = value
            End Set
        End Property

        Public Property CodigoComponente(i As Integer) As String
            Get
                Return Componente(i).CodigoComponente
            End Get
            Set(value As String)
                Componente(i).CodigoComponente = value
            End Set
        End Property

        ''' <summary>Quantity of the component per unit made, as text in the current culture.</summary>
        Public Property Formula(i As Integer) As String
            Get
                Return Componente(i).Formula
            End Get
            Set(value As String)
                Componente(i).Formula = value
            End Set
        End Property

        Private Function Componente(i As Integer) As ComponenteArtigo
            Return Garante(_componentes, i, Function() New ComponenteArtigo)
        End Function

        Friend ReadOnly Property Componentes As List(Of ComponenteArtigo)
            Get
                Return _componentes
            End Get
        End Property

        Friend Overrides Function Falta() As String
            If String.IsNullOrWhiteSpace(Descricao) AndAlso Not String.IsNullOrWhiteSpace(Codigo) Then Return "A descrição é obrigatória."
            Return MyBase.Falta()
        End Function

        Friend Overrides Function Copia() As EntidadeERP
            Dim c As Artigo = CType(MyBase.Copia(), Artigo)
            c._familias = New List(Of String)(_familias)
            c._componentes = _componentes.Select(Function(x) x.Copia()).ToList()
            c._PrecosVenda = PrecosVenda.Copia()
            c._imagem = CopiaImagem(_imagem)
            Return c
        End Function
    End Class

    Friend Class ComponenteArtigo
        Public Numero As Integer
        Public Calculo As Integer
        Public CodigoArmazem As String = ""
        Public CodigoComponente As String = ""
        Public Formula As String = ""

        Public Function Copia() As ComponenteArtigo
            Return CType(MemberwiseClone(), ComponenteArtigo)
        End Function
    End Class

    ''' <summary>An item's sales prices, lines from 1; a line asked for is added when missing.</summary>
    Public Class PrecosVendaArtigo
        Private _linhas As New List(Of PrecoVendaLin)

        Public ReadOnly Property Count As Integer
            Get
                Return _linhas.Count
            End Get
        End Property

        Public ReadOnly Property Linha(i As Integer) As PrecoVendaLin
            Get
                Return Garante(_linhas, i - 1, Function() New PrecoVendaLin)
            End Get
        End Property

        Public ReadOnly Property Lines(i As Integer) As PrecoVendaLin
            Get
                Return Linha(i)
            End Get
        End Property

        Public Function GetNewPriceLine(i As Integer) As PrecoVendaLin
            Return Linha(i)
        End Function

        Friend Function Copia() As PrecosVendaArtigo
            Return New PrecosVendaArtigo With {._linhas = _linhas.Select(Function(l) CType(l.Copia(), PrecoVendaLin)).ToList()}
        End Function
    End Class

    Public Class PrecoVendaLin
        Public Property Preco As Double
        ''' <summary>1 when the price includes VAT, 0 when not.</summary>
        Public Property Iva As Integer
        Public Property Moeda As String = ""

        Friend Function Copia() As Object
            Return MemberwiseClone()
        End Function
    End Class

    Public Class ArtigosBD
        Inherits TabelaBD(Of Artigo)

        Private ReadOnly App As EtiAplicacao
        Private ReadOnly LotesGravados As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)
        Private UltimoCodigoInterno As Integer

        Friend Sub New(app As EtiAplicacao)
            Me.App = app
        End Sub

        ''' <summary>The next free internal code; each call hands out a new one.</summary>
        Public Function DaCodigoInterno() As Integer
            SyncLock Me
                Dim maior As Integer = Todos().Select(Function(a) a.CodigoInterno).DefaultIfEmpty(0).Max()
                UltimoCodigoInterno = Math.Max(UltimoCodigoInterno, maior) + 1
                Return UltimoCodigoInterno
            End SyncLock
        End Function

        ''' <summary>Whether a saved stock, purchase or production document moves the item.</summary>
        Public Function ArtigoComMovimento(codigo As String) As Boolean
            Return App.Movimentos.MovStocks.UsaArtigo(codigo) OrElse App.Movimentos.MovCompras.UsaArtigo(codigo) OrElse
                App.Movimentos.MovProducoes.UsaArtigo(codigo)
        End Function

        Protected Overrides Function NaoApagavel(obj As Artigo) As String
            If ArtigoComMovimento(obj.Codigo) Then Return "O artigo " & obj.Codigo & " tem movimentos."
            Return ""
        End Function

        Public Function ExisteLote(artigo As String, lote As String) As Boolean
            SyncLock LotesGravados
                Return LotesGravados.ContainsKey(artigo & vbTab & lote)
            End SyncLock
        End Function

        ''' <summary>Records an item's lot with its description and its manufacture and expiry dates (as text).</summary>
        Public Sub GravaLote(artigo As String, lote As String, descricao As String, dataFabrico As String, dataValidade As String,
                             Optional campo6 As String = "", Optional campo7 As String = "", Optional campo8 As String = "",
                             Optional campo9 As String = "", Optional campo10 As String = "")
            SyncLock LotesGravados
                LotesGravados(artigo & vbTab & lote) = {descricao, dataFabrico, dataValidade}
            End SyncLock
        End Sub

        Friend Function PorCodigoBarras(codigoBarras As String) As Artigo
            If String.IsNullOrEmpty(codigoBarras) Then Return Nothing
            Dim a As Artigo = Todos().FirstOrDefault(Function(x) String.Equals(x.CodigoBarras, codigoBarras, StringComparison.OrdinalIgnoreCase))
            Return If(a Is Nothing, Nothing, CType(a.Copia(), Artigo))
        End Function

        Public Function GetLstArtigos() As DataView
            Return GetLista()
        End Function
    End Class

    Public Class Referencia
        Inherits EntidadeERP
        Public Property CodigoGrelhaHor As String = ""
        Public Property CodigoGrelhaVer As String = ""
        Public Property TipoArtigo As String = ""
        Public Property CodigoCategoria As String = ""
        Public Property Observacoes As String = ""
        Public Property NaoAfectaIntrastat As Boolean
        Public Property RetencaoIRS As Boolean
        Public Property NaoMovStk As Boolean
        Public Property CodigoTaxaIvaCompra As String = ""
        Public Property CodigoTaxaIvaVenda As String = ""
        Public Property AbrevMedCmp As String = ""
        Public Property AbrevMedVnd As String = ""
        Public Property AbrevMedStk As String = ""
        Public Property Separador1 As String = ""
        Public Property Separador2 As String = ""
        Public Property Separador3 As String = ""
        Public Property Separador4 As String = ""
        Public Property CodigoPautal As String = ""

        Private _familias As New List(Of String)
        Private _imagem As Image

        Public Property ImagemNet As Image
            Get
                Return _imagem
            End Get
            Set(value As Image)
                _imagem = CopiaImagem(value)
            End Set
        End Property

        Public Property Familia(nivel As Integer) As String
            Get
                Return If(nivel >= 0 AndAlso nivel < _familias.Count, _familias(nivel), "")
            End Get
            Set(value As String)
                Garante(_familias, nivel, Function() "")
                _familias(nivel) = value
            End Set
        End Property

        Friend Overrides Function Falta() As String
            If String.IsNullOrWhiteSpace(Descricao) AndAlso Not String.IsNullOrWhiteSpace(Codigo) Then Return "A descrição é obrigatória."
            Return MyBase.Falta()
        End Function

        Friend Overrides Function Copia() As EntidadeERP
            Dim c As Referencia = CType(MyBase.Copia(), Referencia)
            c._familias = New List(Of String)(_familias)
            c._imagem = CopiaImagem(_imagem)
            Return c
        End Function
    End Class

    Public Class ReferenciasBD
        Inherits TabelaBD(Of Referencia)
    End Class

    Public Class Familia
        Inherits EntidadeERP
        Public Property CodTpFamilia As String = ""

        ''' <summary>Validates, adding the reason to the list when it fails.</summary>
        Public Overloads Function Validate(mensagens As List(Of String)) As Boolean
            If Validate() Then Return True
            mensagens.Add(EtiErrorDescription)
            Return False
        End Function

        Friend Overrides Function Falta() As String
            If String.IsNullOrWhiteSpace(Descricao) AndAlso Not String.IsNullOrWhiteSpace(Codigo) Then Return "A descrição é obrigatória."
            Return MyBase.Falta()
        End Function
    End Class

    Public Class FamiliasBD
        Inherits TabelaBD(Of Familia)

        Private ReadOnly Tipos As TipoFamiliasBD

        Friend Sub New(tipos As TipoFamiliasBD)
            Me.Tipos = tipos
        End Sub

        ''' <summary>Code and description of the families whose family type is of this level.</summary>
        Public Function GetLstFamilias1(nivel As Integer) As DataView
            Return Lista(Function(f) Not Tipos.Find(f.CodTpFamilia).IsNew AndAlso Tipos.Find(f.CodTpFamilia).Nivel = nivel, "Codigo", "Descricao")
        End Function
    End Class

    Public Class TipoFamilia
        Inherits EntidadeERP
        Public Property Nivel As Integer
    End Class

    Public Class TipoFamiliasBD
        Inherits TabelaBD(Of TipoFamilia)

        Public Function lstTpFamilias() As DataTable
            Return Lista(Nothing, "Codigo", "Descricao", "Nivel").Table
        End Function
    End Class

    Public Class Fornecedor
        Inherits EntidadeERP
        Public Property Nome As String = ""
        Public Property MoradaLin1 As String = ""
        Public Property Postal As String = ""
        Public Property Obs As String = ""

        Private _camposAdicionais As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>A user field by name; Nothing when the supplier has none of that name.</summary>
        Public Property CampoAdicional(nome As String) As Object
            Get
                Dim v As Object = Nothing
                _camposAdicionais.TryGetValue(nome, v)
                Return v
            End Get
            Set(value As Object)
                _camposAdicionais(nome) = value
            End Set
        End Property

        Friend Overrides Function Copia() As EntidadeERP
            Dim c As Fornecedor = CType(MyBase.Copia(), Fornecedor)
            c._camposAdicionais = New Dictionary(Of String, Object)(_camposAdicionais, StringComparer.OrdinalIgnoreCase)
            Return c
        End Function
    End Class

    Public Class FornecedoresBD
        Inherits TabelaBD(Of Fornecedor)

        Public Function GetLstFornecedoresActivos() As DataView
            Return Lista(Nothing, "Codigo", "Nome")
        End Function
    End Class

    Public Class Cliente
        Inherits EntidadeERP
        Public Property IsentoIVA As Boolean
        Public Property CodMotivoIsencaoIVA As String = ""
        Public Property MotivoIsencaoIVA As String = ""
    End Class

    Public Class ClientesBD
        Inherits TabelaBD(Of Cliente)
    End Class

    Public Class Categoria
        Inherits EntidadeERP
    End Class

    Public Class CategoriasBD
        Inherits TabelaBD(Of Categoria)

        Public Function GetLstCategorias() As DataView
            Return GetLista()
        End Function
    End Class

    Public Class TaxaIva
        Inherits EntidadeERP
        ''' <summary>Rate in percent.</summary>
        Public Property Taxa As Double
    End Class

    Public Class TaxasIvasBD
        Inherits TabelaBD(Of TaxaIva)

        Public Function GetLstTaxasIvas() As DataView
            Return Lista(Nothing, "Codigo", "Descricao", "Taxa")
        End Function
    End Class

    Public Class Armazem
        Inherits EntidadeERP
    End Class

    Public Class ArmazensBD
        Inherits TabelaBD(Of Armazem)

        Public Function lstArmazens() As DataTable
            Return GetLista().Table
        End Function
    End Class

    Public Class Unidade
        Inherits EntidadeERP
    End Class

    Public Class UnidadesBD
        Inherits TabelaBD(Of Unidade)

        Public Function GetLstUnidadesMedidas() As DataView
            Return GetLista()
        End Function
    End Class

    Public Class MoedasBD
        ''' <summary>The company's base currency.</summary>
        Friend MoedaBase As String = "EUR"

        Public Function GetMoedaBase() As String
            Return MoedaBase
        End Function
    End Class

    ''' <summary>A grid (sizes, colours, pieces): its lines from 0, each a code and a description; setting line
    ''' CountLin adds it.</summary>
    Public Class Grelha
        Inherits EntidadeERP

        Private _codigos As New List(Of String)
        Private _descricoes As New List(Of String)

        Public ReadOnly Property CountLin As Integer
            Get
                Return _codigos.Count
            End Get
        End Property

        Public Property CodGrelha(i As Integer) As String
            Get
                Return _codigos(i)
            End Get
            Set(value As String)
                AcrescentaAte(i)
                _codigos(i) = value
            End Set
        End Property

        Public Property DescricaoLinhaGrelha(i As Integer) As String
            Get
                Return _descricoes(i)
            End Get
            Set(value As String)
                AcrescentaAte(i)
                _descricoes(i) = value
            End Set
        End Property

        Private Sub AcrescentaAte(i As Integer)
            Garante(_codigos, i, Function() "")
            Garante(_descricoes, i, Function() "")
        End Sub

        Friend Overrides Function Copia() As EntidadeERP
            Dim c As Grelha = CType(MyBase.Copia(), Grelha)
            c._codigos = New List(Of String)(_codigos)
            c._descricoes = New List(Of String)(_descricoes)
            Return c
        End Function
    End Class

    Public Class GrelhasBD
        Inherits TabelaBD(Of Grelha)
    End Class

    Public Class ExercicioERP
        Inherits EntidadeERP
    End Class

    Public Class ExerciciosBD
        Inherits TabelaBD(Of ExercicioERP)
    End Class

    Public Class SeccaoERP
        Inherits EntidadeERP
    End Class

    Public Class SeccoesBD
        Inherits TabelaBD(Of SeccaoERP)
    End Class

End Namespace

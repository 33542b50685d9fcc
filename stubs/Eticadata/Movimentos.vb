' Stands in for the ERP API's documents (Eticadata.ERP: EtiAplicacao.Movimentos.*): purchase documents (MovCompra),
' customer and supplier orders (MovEncomenda), production orders (MovProducao) and stock documents (MovStock).
' GetNew numbers a document at once in the open fiscal year and the section given; its lines count from 1 and a
' line is added when an index past the end is used. Update validates and writes the document to its header and
' line tables in the company database (Mov_Compra_*, Mov_Encomenda_*, Mov_Producao_*, Mov_Stock_*; db/ERPBDados.sql),
' or reports in EtiErrorCode/EtiErrorDescription/EtiErrorLine why it could not; Find, FindFormat and FindNumExterno
' read what was written there, or hand out a new document flagged IsNew.
Imports System.Data

Namespace Eticadata.ERP

    Public Class MovCabecalho
        Friend Doc As MovimentoERP
        Friend _total As Double

        Public Property AbrevTpDoc As String = ""
        Public Property CodExercicio As String = ""
        Public Property CodSeccao As String = ""
        Public Property Numero As Integer
        Public Property CodEntidade As Integer
        Public Property NumExterno As String = ""
        Public Property NumRequisicao As String = ""
        Public Property CodCondPag As String = ""
        Friend CodMoeda As String = ""
        Public Property Obs As String = ""
        Public Property Data As Date = Date.Today
        Public Property DataLancamento As Date = Date.Today
        Public Property DescontoCab As Double
        Public Property DescontoFin As Double
        Public Property HoraCarga As String = ""
        Public Property MeioExpedicao As String = ""
        Public Property Viatura As String = ""
        Public Property SaftDocNO As Integer
        Public Property LocalCarga As String = ""
        Public Property LocalDescarga As String = ""
        Public Property ArmazemOrigem As String = ""
        ''' <summary>The number as text that the company database holds for a document read from it.</summary>
        Friend NumeroGravado As String = ""

        ''' <summary>Type, year and number, e.g. "GEF 2024/15", or the number text the company database holds.</summary>
        Public ReadOnly Property NumeroStr As String
            Get
                If NumeroGravado <> "" Then Return NumeroGravado
                Return AbrevTpDoc & " " & CodExercicio & "/" & Numero
            End Get
        End Property

        Public ReadOnly Property NumeroFormatado As String
            Get
                Return NumeroStr
            End Get
        End Property

        ''' <summary>Document total with VAT, as of the last CalculaTotais.</summary>
        Public ReadOnly Property Total As Double
            Get
                Return _total
            End Get
        End Property

        Public ReadOnly Property InfTotalLinhas As Integer
            Get
                Return Doc.CountLin
            End Get
        End Property

        Friend Sub Le(r As DataRow)
            Numero = Inteiro(r, "intNumero")
            NumeroGravado = Txt(r, "strNumero")
            CodEntidade = Inteiro(r, "intCodEntidade")
            NumExterno = Txt(r, "strNumExterno")
            NumRequisicao = Txt(r, "strNumRequisicao")
            CodCondPag = Txt(r, "strCodCondPag")
            CodMoeda = Txt(r, "strAbrevMoeda")
            Obs = Txt(r, "strObs")
            Data = Dat(r, "dtmData", Date.Today)
            DataLancamento = Dat(r, "dtmDataLancamento", Date.Today)
            DescontoCab = Num(r, "fltDescontoCab")
            DescontoFin = Num(r, "fltDescontoFin")
            _total = Num(r, "fltTotal")
            HoraCarga = Txt(r, "strHoraCarga")
            MeioExpedicao = Txt(r, "strMeioExpedicao")
            Viatura = Txt(r, "strViatura")
            SaftDocNO = Inteiro(r, "intSaftDocNO")
            LocalCarga = Txt(r, "strLocalCarga")
            LocalDescarga = Txt(r, "strLocalDescarga")
            ArmazemOrigem = Txt(r, "strArmazemOrigem")
        End Sub

        Friend Sub Escreve(v As Dictionary(Of String, Object))
            v("intCodEntidade") = CodEntidade
            v("strNumExterno") = NumExterno
            v("strNumRequisicao") = NumRequisicao
            v("strCodCondPag") = CodCondPag
            v("strAbrevMoeda") = CodMoeda
            v("strObs") = Obs
            v("dtmData") = Data
            v("dtmDataLancamento") = DataLancamento
            v("fltDescontoCab") = DescontoCab
            v("fltDescontoFin") = DescontoFin
            v("fltTotal") = _total
            v("strHoraCarga") = HoraCarga
            v("strMeioExpedicao") = MeioExpedicao
            v("strViatura") = Viatura
            v("intSaftDocNO") = SaftDocNO
            v("strLocalCarga") = LocalCarga
            v("strLocalDescarga") = LocalDescarga
            v("strArmazemOrigem") = ArmazemOrigem
        End Sub
    End Class

    ''' <summary>A document line. TipoLinha 0 is a text line; an item line (5) carries article, warehouse, lot,
    ''' quantity and price.</summary>
    Public Class MovLinha
        Friend _custoTotal As Double

        Public Property NumLinha As Integer
        Public Property TipoLinha As Integer = 5
        Public Property CodArtigo As String = ""
        Public Property DescArtigo As String = ""
        Public Property CodArmazem As String = ""
        Public Property DescArmazem As String = ""
        Public Property Lote As String = ""
        Public Property Quantidade As Double
        Public Property PrecoUnitario As Double
        Public Property Desconto1 As Double
        Public Property Desconto2 As Double
        Public Property Desconto3 As Double
        Friend CodTaxaIva As String = ""
        Friend TaxaIva As Double
        Public Property MotivoIsencaoIVA As String = ""
        Public Property MotivoIsencaoIVACodOfi As String = ""
        Friend IntegrAnulPend As Boolean

        ''' <summary>Net line value (quantity × price less the three discounts), as of the last CalculaTotal.</summary>
        Public ReadOnly Property CustoTotal As Double
            Get
                Return _custoTotal
            End Get
        End Property

        Friend Overridable Sub MudaQuantidade(qtd As Double)
            Quantidade = qtd
        End Sub

        ''' <summary>The line from its row (the warehouse's description joined as strDescArmazem).</summary>
        Friend Overridable Sub Le(r As DataRow)
            TipoLinha = Inteiro(r, "intTipoLinha", 5)
            CodArtigo = Txt(r, "strCodArtigo")
            DescArtigo = Txt(r, "strDescArtigo")
            CodArmazem = Txt(r, "strCodArmazem")
            DescArmazem = Txt(r, "strDescArmazem")
            Lote = Txt(r, "strLote")
            Quantidade = Num(r, "fltQuantidade")
            PrecoUnitario = Num(r, "fltPrecoUnitario")
            Desconto1 = Num(r, "fltDesconto1")
            Desconto2 = Num(r, "fltDesconto2")
            Desconto3 = Num(r, "fltDesconto3")
            CodTaxaIva = Txt(r, "strCodTaxaIva")
            TaxaIva = Num(r, "fltTaxaIva")
            MotivoIsencaoIVA = Txt(r, "strMotivoIsencaoIVA")
            MotivoIsencaoIVACodOfi = Txt(r, "strMotivoIsencaoIVACodOfi")
            IntegrAnulPend = Bool(r, "bitIntegrAnulPend")
            _custoTotal = Num(r, "fltCustoTotal")
        End Sub

        Friend Overridable Sub Escreve(v As Dictionary(Of String, Object))
            v("intNumLinha") = NumLinha
            v("intTipoLinha") = TipoLinha
            v("strCodArtigo") = CodArtigo
            v("strDescArtigo") = DescArtigo
            v("strCodArmazem") = CodArmazem
            v("strLote") = Lote
            v("fltQuantidade") = Quantidade
            v("fltPrecoUnitario") = PrecoUnitario
            v("fltDesconto1") = Desconto1
            v("fltDesconto2") = Desconto2
            v("fltDesconto3") = Desconto3
            v("strCodTaxaIva") = CodTaxaIva
            v("fltTaxaIva") = TaxaIva
            v("strMotivoIsencaoIVA") = MotivoIsencaoIVA
            v("strMotivoIsencaoIVACodOfi") = MotivoIsencaoIVACodOfi
            v("bitIntegrAnulPend") = IntegrAnulPend
            v("fltCustoTotal") = _custoTotal
        End Sub
    End Class

    Public Class MovEncomendaLin
        Inherits MovLinha
        Public Property QuantidadeSatisf As Double
        Public Property QuantidadePend As Double

        Public ReadOnly Property QuantidadeTotal As Double
            Get
                Return Quantidade
            End Get
        End Property

        Friend Overrides Sub MudaQuantidade(qtd As Double)
            MyBase.MudaQuantidade(qtd)
            QuantidadePend = qtd - QuantidadeSatisf
        End Sub

        ''' <summary>The company database keeps the received quantity; the open one is what remains of the ordered.</summary>
        Friend Overrides Sub Le(r As DataRow)
            MyBase.Le(r)
            QuantidadeSatisf = Num(r, "fltQuantidadeSatisfeita")
            QuantidadePend = Quantidade - QuantidadeSatisf
        End Sub

        Friend Overrides Sub Escreve(v As Dictionary(Of String, Object))
            MyBase.Escreve(v)
            v("fltQuantidadeSatisfeita") = QuantidadeSatisf
        End Sub
    End Class

    Public Class MovProducaoLin
        Inherits MovLinha
        Public ReadOnly Property Composition As New ComposicaoLinha

        Public Sub RemLinComp(k As Integer)
            Composition.Remove(k)
        End Sub

        ''' <summary>Components worked out from the item's formula follow the produced quantity.</summary>
        Friend Overrides Sub MudaQuantidade(qtd As Double)
            MyBase.MudaQuantidade(qtd)
            For Each c In Composition.Todas()
                If c.Fator.HasValue AndAlso c.TipoCalculo <> CalculoComp.Sem_Calculo Then c.Qtd = c.Fator.Value * qtd
            Next
        End Sub
    End Class

    ''' <summary>A production line's components, from 1; an index past the end adds entries up to it.</summary>
    Public Class ComposicaoLinha
        Private _lista As New List(Of MovProducaoComp)

        Default Public ReadOnly Property Item(k As Integer) As MovProducaoComp
            Get
                Return Garante(_lista, k - 1, Function() New MovProducaoComp)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _lista.Count
            End Get
        End Property

        Friend Sub Remove(k As Integer)
            _lista.RemoveAt(k - 1)
        End Sub

        Friend Sub Clear()
            _lista.Clear()
        End Sub

        Friend Function Todas() As List(Of MovProducaoComp)
            Return _lista
        End Function
    End Class

    Public Class MovProducaoComp
        Friend Fator As Double?

        Public Property CodigoArtigo As String = ""
        Public Property CodigoLote As String = ""
        Public Property CodigoArmazem As String = ""
        Public Property TipoCalculo As CalculoComp
        Public Property Qtd As Double
    End Class

    ''' <summary>A document's lines, from 1; an index past the end adds lines up to it.</summary>
    Public Class LinhasDoc(Of T As {MovLinha, New})
        Private _lista As New List(Of T)

        Default Public ReadOnly Property Item(i As Integer) As T
            Get
                If i < 1 Then Throw New ArgumentOutOfRangeException(NameOf(i), "As linhas contam a partir de 1.")
                While _lista.Count < i
                    _lista.Add(New T With {.NumLinha = _lista.Count + 1})
                End While
                Return _lista(i - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _lista.Count
            End Get
        End Property

        ''' <summary>A new line at position i; the lines from there on move down one.</summary>
        Friend Sub Insere(i As Integer)
            If i > _lista.Count Then
                Dim l As T = Item(i)
                Return
            End If
            _lista.Insert(Math.Max(i, 1) - 1, New T)
            For n As Integer = 0 To _lista.Count - 1
                _lista(n).NumLinha = n + 1
            Next
        End Sub

        Friend Function Todas() As List(Of T)
            Return _lista
        End Function
    End Class

    Public MustInherit Class MovimentoERP
        Inherits ObjetoERP
        Implements IDisposable

        Friend App As EtiAplicacao
        ''' <summary>2 supplier, 0 customer, -1 a document without entity.</summary>
        Friend TipoEntidade As Integer = -1

        Public ReadOnly Property Cabecalho As MovCabecalho
        Public Property LinhaActiva As Integer

        Protected Sub New()
            Cabecalho = New MovCabecalho With {.Doc = Me}
        End Sub

        ''' <summary>Line i (from 1), added when missing.</summary>
        Friend MustOverride Function LinhaN(i As Integer) As MovLinha
        Friend MustOverride Function LinhasTodas() As IEnumerable(Of MovLinha)

        Public ReadOnly Property CountLin As Integer
            Get
                Return LinhasTodas().Count()
            End Get
        End Property

        Public Sub AlteraEntidade(tipo As Integer, codEntidade As Object, Optional opcao3 As Boolean = True, Optional opcao4 As Boolean = True)
            TipoEntidade = tipo
            Cabecalho.CodEntidade = CInt(codEntidade)
        End Sub

        Public Sub AlteraMoeda(moeda As String, Optional opcao2 As Boolean = False, Optional opcao3 As Boolean = False)
            Cabecalho.CodMoeda = moeda
        End Sub

        Public Sub AlteraData(data As Date)
            Cabecalho.Data = data
        End Sub

        Public Sub AlteraDataDoc(data As Date)
            Cabecalho.Data = data
        End Sub

        Public Sub AlteraArmazem(lin As Integer, armazem As String, Optional opcao3 As Boolean = False, Optional opcao4 As Boolean = False)
            Dim l As MovLinha = LinhaN(lin)
            l.CodArmazem = armazem
            Dim arm As Armazem = App.Tabelas.Armazens.Find(armazem)
            If Not arm.IsNew Then l.DescArmazem = arm.Descricao
        End Sub

        ''' <summary>Puts the item on the line, looked up by its code and else by its barcode. An unknown item stays
        ''' on the line as given, and Validate reports it.</summary>
        Public Sub AlteraArtigo(lin As Integer, artigo As String, Optional opcao3 As Boolean = True, Optional opcao4 As Boolean = False,
                                Optional opcao5 As Boolean = False, Optional procura As EtiEnums.TpProcuraArtigo = EtiEnums.TpProcuraArtigo.Codigo,
                                Optional opcao7 As Boolean = False, Optional opcao8 As Boolean = False, Optional opcao9 As Boolean = False,
                                Optional opcao10 As Boolean = False)
            Dim l As MovLinha = LinhaN(lin)
            l.TipoLinha = 5
            Dim art As Artigo = App.Tabelas.Artigos.Find(artigo)
            If art.IsNew Then art = App.Tabelas.Artigos.PorCodigoBarras(artigo)
            If art Is Nothing Then
                l.CodArtigo = If(artigo, "")
                Return
            End If
            l.CodArtigo = art.Codigo
            l.DescArtigo = art.Descricao
            ArtigoAlterado(l, art)
        End Sub

        Protected Overridable Sub ArtigoAlterado(l As MovLinha, art As Artigo)
        End Sub

        Public Sub AlteraLote(lin As Integer, artigo As String, lote As String, Optional opcao4 As Boolean = False,
                              Optional opcao5 As Boolean = False, Optional opcao6 As Boolean = False, Optional opcao7 As Boolean = False)
            LinhaN(lin).Lote = lote
        End Sub

        Public Sub AlteraQuantidade(lin As Integer, qtd As Double, Optional opcao3 As Boolean = False, Optional opcao4 As Boolean = False,
                                    Optional opcao5 As Boolean = False)
            LinhaN(lin).MudaQuantidade(qtd)
        End Sub

        Public Sub AlteraPrecoUnitario(lin As Integer, preco As Double, Optional opcao3 As Boolean = False)
            LinhaN(lin).PrecoUnitario = preco
        End Sub

        Public Sub AlteraTaxaIVA(lin As Integer, codIva As Object)
            Dim l As MovLinha = LinhaN(lin)
            l.CodTaxaIva = CStr(codIva)
            Dim taxa As TaxaIva = App.Tabelas.TaxasIvas.Find(codIva)
            l.TaxaIva = If(taxa.IsNew, 0, taxa.Taxa)
        End Sub

        ''' <summary>Marks the line to be carried into stock and production control when saved.</summary>
        Public Sub SetIntegrAnulPend(lin As Integer)
            LinhaN(lin).IntegrAnulPend = True
        End Sub

        Public Sub CalculaTotal(lin As Integer)
            Dim l As MovLinha = LinhaN(lin)
            l._custoTotal = If(l.TipoLinha = 0, 0, l.Quantidade * l.PrecoUnitario * (1 - l.Desconto1 / 100) * (1 - l.Desconto2 / 100) * (1 - l.Desconto3 / 100))
        End Sub

        ''' <summary>Works out every line and the document total: net lines less the header and financial
        ''' discounts, plus VAT.</summary>
        Public Sub CalculaTotais(Optional lin As Integer = 0)
            Dim total As Double = 0
            For Each l In LinhasTodas()
                CalculaTotal(l.NumLinha)
                total += l.CustoTotal * (1 + l.TaxaIva / 100)
            Next
            Cabecalho._total = total * (1 - Cabecalho.DescontoCab / 100) * (1 - Cabecalho.DescontoFin / 100)
        End Sub

        ''' <summary>A document needs lines, an existing entity where it has one, and an existing item on every
        ''' item line.</summary>
        Public Function Validate(Optional completo As Boolean = False) As Boolean
            LimpaErros()
            If CountLin = 0 Then Return Falha("SEM_LINHAS", "O documento não tem linhas.")
            If TipoEntidade = EnumTpEntidade.teEntidadeCredora AndAlso App.Tabelas.Fornecedores.Find(Cabecalho.CodEntidade).IsNew Then
                Return Falha("ENTIDADE", "O fornecedor " & Cabecalho.CodEntidade & " não existe.")
            End If
            If TipoEntidade = 0 AndAlso App.Tabelas.Clientes.Find(Cabecalho.CodEntidade).IsNew Then
                Return Falha("ENTIDADE", "O cliente " & Cabecalho.CodEntidade & " não existe.")
            End If
            For Each l In LinhasTodas()
                If l.TipoLinha = 0 Then Continue For
                If String.IsNullOrWhiteSpace(l.CodArtigo) Then Return Falha("ARTIGO", "A linha " & l.NumLinha & " não tem artigo.", l.NumLinha)
                If App.Tabelas.Artigos.Find(l.CodArtigo).IsNew Then
                    Return Falha("ARTIGO", "O artigo " & l.CodArtigo & " não existe.", l.NumLinha)
                End If
            Next
            Return True
        End Function

        ' Header columns of one kind of document besides the common ones.
        Friend Overridable Sub LeCab(r As DataRow)
        End Sub

        Friend Overridable Sub EscreveCab(v As Dictionary(Of String, Object))
        End Sub

        ''' <summary>The document holds no connection: it is read and written whole by its collection.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public MustInherit Class MovimentoERP(Of TLin As {MovLinha, New})
        Inherits MovimentoERP

        Public ReadOnly Property Lines As New LinhasDoc(Of TLin)

        Public ReadOnly Property Linha(i As Integer) As TLin
            Get
                Return Lines(i)
            End Get
        End Property

        ''' <summary>A new line at position i.</summary>
        Public Sub AddLin(i As Integer)
            Lines.Insere(i)
        End Sub

        ''' <summary>The first line from position inicio on that carries the item, or Nothing.</summary>
        Public Function GetLinhaByArtigo(artigo As String, inicio As Integer) As TLin
            Return Lines.Todas().FirstOrDefault(Function(l) l.NumLinha >= inicio AndAlso String.Equals(l.CodArtigo, artigo, StringComparison.OrdinalIgnoreCase))
        End Function

        Friend Overrides Function LinhaN(i As Integer) As MovLinha
            Return Lines(i)
        End Function

        Friend Overrides Function LinhasTodas() As IEnumerable(Of MovLinha)
            Return Lines.Todas()
        End Function
    End Class

    Public Class MovCompra
        Inherits MovimentoERP(Of MovLinha)
    End Class

    Public Class MovStock
        Inherits MovimentoERP(Of MovLinha)
    End Class

    Public Class MovEncomenda
        Inherits MovimentoERP(Of MovEncomendaLin)
    End Class

    Public Class MovProducao
        Inherits MovimentoERP(Of MovProducaoLin)

        Public Property AbrevTpDocFolhaObra As String = ""
        Public Property CodSeccaoFolhaObra As String = ""
        Public Property CodExercicioFolhaObra As String = ""
        Friend Operador As String = ""
        Friend Anulada As Boolean

        Public Sub AlteraOperador(operador As Object)
            Me.Operador = CStr(operador)
        End Sub

        Public Sub AlteraQtd(lin As Integer, qtd As Double)
            AlteraQuantidade(lin, qtd)
        End Sub

        Public Overloads Sub AlteraLote(lin As Integer, lote As String)
            Lines(lin).Lote = lote
        End Sub

        Public Sub AlteraStatusAnulada(anulada As Boolean)
            Me.Anulada = anulada
        End Sub

        ''' <summary>Loads the item's bill of materials into the line's composition.</summary>
        Protected Overrides Sub ArtigoAlterado(l As MovLinha, art As Artigo)
            Dim comp As ComposicaoLinha = CType(l, MovProducaoLin).Composition
            comp.Clear()
            For Each c In art.Componentes
                Dim fator As Double
                Dim e As MovProducaoComp = comp(comp.Count + 1)
                e.CodigoArtigo = c.CodigoComponente
                e.CodigoArmazem = c.CodigoArmazem
                e.TipoCalculo = CType(c.Calculo, CalculoComp)
                If Double.TryParse(c.Formula, fator) Then
                    e.Fator = fator
                    e.Qtd = fator * l.Quantidade
                End If
            Next
        End Sub

        ''' <summary>The order's work sheet, operator and cancelled state; bitAnulado is the common column.</summary>
        Friend Overrides Sub LeCab(r As DataRow)
            AbrevTpDocFolhaObra = Txt(r, "strAbrevTpDocFolhaObra")
            CodSeccaoFolhaObra = Txt(r, "strCodSeccaoFolhaObra")
            CodExercicioFolhaObra = Txt(r, "strCodExercicioFolhaObra")
            Operador = Txt(r, "strOperador")
            Anulada = Bool(r, "bitAnulado")
        End Sub

        Friend Overrides Sub EscreveCab(v As Dictionary(Of String, Object))
            v("strAbrevTpDocFolhaObra") = AbrevTpDocFolhaObra
            v("strCodSeccaoFolhaObra") = CodSeccaoFolhaObra
            v("strCodExercicioFolhaObra") = CodExercicioFolhaObra
            v("strOperador") = Operador
            v("bitAnulado") = Anulada
        End Sub
    End Class

    ''' <summary>Not used beyond being named: the documents are saved without settlements.</summary>
    Public Class MovLiquidacao
    End Class

    ''' <summary>The saved documents of one kind, by type, year, section and number: a header row in the kind's _Cab
    ''' table, its lines in the _Lin table (and a production line's components in Mov_Producao_Comp).</summary>
    Public Class DocumentosBD(Of TDoc As {MovimentoERP, New})
        Private ReadOnly App As EtiAplicacao
        Private ReadOnly TipoEntidade As Integer
        Private ReadOnly Cab As String
        Private ReadOnly Lin As String
        Private ReadOnly Comp As String
        Private ReadOnly Ultimos As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)

        Private Const Onde As String = "strAbrevTpDoc = @t AND strCodExercicio = @e AND strCodSeccao = @s AND intNumero = @n"

        Friend Sub New(app As EtiAplicacao, tipoEntidade As Integer, tabelas As String)
            Me.App = app
            Me.TipoEntidade = tipoEntidade
            Cab = tabelas & "_Cab"
            Lin = tabelas & "_Lin"
            If GetType(TDoc) Is GetType(MovProducao) Then Comp = tabelas & "_Comp"
        End Sub

        Private Shared Function Serie(tipoDoc As String, exercicio As String, seccao As String) As String
            Return tipoDoc & vbTab & exercicio & vbTab & seccao
        End Function

        Private Shared Function Pares(tipoDoc As String, exercicio As String, seccao As String, numero As Integer) As Object()
            Return {"@t", tipoDoc, "@e", exercicio, "@s", seccao, "@n", numero}
        End Function

        Private Function Novo(tipoDoc As String, exercicio As String, seccao As String) As TDoc
            Dim d As New TDoc
            d.App = App
            d.TipoEntidade = TipoEntidade
            d.Cabecalho.AbrevTpDoc = tipoDoc
            d.Cabecalho.CodExercicio = exercicio
            d.Cabecalho.CodSeccao = If(String.IsNullOrEmpty(seccao), App.ActiveSeccao.Codigo, seccao)
            Return d
        End Function

        ''' <summary>The number after the highest one saved or handed out in the document's series.</summary>
        Private Function ProximoNumero(bd As TrabalhoBD, c As MovCabecalho) As Integer
            Dim s As String = Serie(c.AbrevTpDoc, c.CodExercicio, c.CodSeccao)
            Dim maior As Object = bd.Valor("SELECT MAX(intNumero) FROM [" & Cab & "] WHERE strAbrevTpDoc = @t AND strCodExercicio = @e AND strCodSeccao = @s",
                                           "@t", c.AbrevTpDoc, "@e", c.CodExercicio, "@s", c.CodSeccao)
            Dim ultimo As Integer = 0
            Ultimos.TryGetValue(s, ultimo)
            Ultimos(s) = Math.Max(ultimo, If(IsDBNull(maior), 0, CInt(maior))) + 1
            Return Ultimos(s)
        End Function

        ''' <summary>The document whose header is this row, with its lines.</summary>
        Private Function Carrega(bd As TrabalhoBD, r As DataRow) As TDoc
            Dim d As TDoc = Novo(Txt(r, "strAbrevTpDoc"), Txt(r, "strCodExercicio"), Txt(r, "strCodSeccao"))
            d.Cabecalho.Le(r)
            d.LeCab(r)
            Dim chave() As Object = Pares(d.Cabecalho.AbrevTpDoc, d.Cabecalho.CodExercicio, d.Cabecalho.CodSeccao, d.Cabecalho.Numero)
            For Each l As DataRow In bd.Tabela("SELECT l.*, a.strDescricao AS strDescArmazem FROM [" & Lin & "] l LEFT JOIN Tbl_Gce_Armazens a ON a.strCodigo = l.strCodArmazem " &
                                               "WHERE l.strAbrevTpDoc = @t AND l.strCodExercicio = @e AND l.strCodSeccao = @s AND l.intNumero = @n ORDER BY l.intNumLinha", chave).Rows
                d.LinhaN(Inteiro(l, "intNumLinha")).Le(l)
            Next
            If Comp IsNot Nothing Then
                For Each c As DataRow In bd.Tabela("SELECT * FROM [" & Comp & "] WHERE " & Onde & " ORDER BY intNumLinha, intNumComp", chave).Rows
                    Dim composicao As ComposicaoLinha = CType(d.LinhaN(Inteiro(c, "intNumLinha")), MovProducaoLin).Composition
                    Dim e As MovProducaoComp = composicao(composicao.Count + 1)
                    e.CodigoArtigo = Txt(c, "strCodArtigo")
                    e.CodigoLote = Txt(c, "strLote")
                    e.CodigoArmazem = Txt(c, "strCodArmazem")
                    e.TipoCalculo = CType(Inteiro(c, "intTpCalculo"), CalculoComp)
                    e.Qtd = Num(c, "fltQuantidade")
                    If Not Nulo(c, "fltFator") Then e.Fator = Num(c, "fltFator")
                Next
            End If
            d.IsNew = False
            Return d
        End Function

        ''' <summary>A new document of this type in the open year and the section given (the open one when none),
        ''' already numbered.</summary>
        Public Function GetNew(tipoDoc As String, Optional seccao As String = Nothing) As TDoc
            SyncLock Ultimos
                Dim d As TDoc = Novo(tipoDoc, App.ActiveExercicio.Codigo, seccao)
                Using bd As New TrabalhoBD(App)
                    d.Cabecalho.Numero = ProximoNumero(bd, d.Cabecalho)
                End Using
                Return d
            End SyncLock
        End Function

        Public Function Find(tipoDoc As String, exercicio As String, numero As Integer, seccao As String) As TDoc
            Return Procura(tipoDoc, exercicio, seccao, Onde, Pares(tipoDoc, exercicio, seccao, numero))
        End Function

        ''' <summary>The document of the type and section whose number text is the text, or, for a bare number, the
        ''' one with that number in the open year.</summary>
        Public Function FindFormat(tipoDoc As String, numero As String, seccao As String) As TDoc
            Dim texto As String = If(numero, "").Trim()
            Dim exercicio As String = App.ActiveExercicio.Codigo
            If IsNumeric(texto) Then Return Procura(tipoDoc, exercicio, seccao, Onde, Pares(tipoDoc, exercicio, seccao, CInt(Val(texto))))
            Return Procura(tipoDoc, exercicio, seccao, "strAbrevTpDoc = @t AND strCodSeccao = @s AND strNumero = @x",
                           {"@t", tipoDoc, "@s", seccao, "@x", texto})
        End Function

        ''' <summary>The document of the type, section and open year that carries this external number.</summary>
        Public Function FindNumExterno(tipoDoc As String, numExterno As String, seccao As String) As TDoc
            Dim exercicio As String = App.ActiveExercicio.Codigo
            If String.IsNullOrEmpty(numExterno) Then Return Novo(tipoDoc, exercicio, seccao)
            Return Procura(tipoDoc, exercicio, seccao, "strAbrevTpDoc = @t AND strCodExercicio = @e AND strCodSeccao = @s AND strNumExterno = @x",
                           {"@t", tipoDoc, "@e", exercicio, "@s", seccao, "@x", numExterno})
        End Function

        ''' <summary>The first document the condition picks, or a new one of the type, year and section.</summary>
        Private Function Procura(tipoDoc As String, exercicio As String, seccao As String, condicao As String, pares() As Object) As TDoc
            Using bd As New TrabalhoBD(App)
                Dim dt As DataTable = bd.Tabela("SELECT * FROM [" & Cab & "] WHERE " & condicao & " ORDER BY intId", pares)
                If dt.Rows.Count > 0 Then Return Carrega(bd, dt.Rows(0))
            End Using
            Return Novo(tipoDoc, exercicio, seccao)
        End Function

        ''' <summary>Validates and writes the document, header and lines; a document without a (free) number gets the
        ''' next one.</summary>
        Public Sub Update(doc As TDoc, Optional opcao2 As Boolean = False, Optional opcao3 As Boolean = False,
                          Optional opcao4 As Integer = 0, Optional opcao5 As String = "")
            If Not doc.Validate() Then Return
            SyncLock Ultimos
                Using bd As New TrabalhoBD(App, True)
                    Dim c As MovCabecalho = doc.Cabecalho
                    Dim existe As Boolean = c.Numero <> 0 AndAlso
                        CInt(bd.Valor("SELECT COUNT(*) FROM [" & Cab & "] WHERE " & Onde, Pares(c.AbrevTpDoc, c.CodExercicio, c.CodSeccao, c.Numero))) > 0
                    ' A new document whose year or section changed after GetNew may land on a number already saved there.
                    If c.Numero = 0 OrElse (doc.IsNew AndAlso existe) Then
                        c.Numero = ProximoNumero(bd, c)
                        existe = False
                    End If
                    Dim chave() As Object = Pares(c.AbrevTpDoc, c.CodExercicio, c.CodSeccao, c.Numero)
                    Dim valores As New Dictionary(Of String, Object)
                    c.Escreve(valores)
                    doc.EscreveCab(valores)
                    If existe Then
                        bd.Altera(Cab, valores, Onde, chave)
                        Apaga(bd, chave, False)
                    Else
                        PoeChave(valores, c)
                        valores("strNumero") = c.NumeroStr
                        bd.Insere(Cab, valores)
                    End If
                    For Each l As MovLinha In doc.LinhasTodas()
                        valores = New Dictionary(Of String, Object)
                        PoeChave(valores, c)
                        l.Escreve(valores)
                        bd.Insere(Lin, valores)
                        If Comp Is Nothing Then Continue For
                        Dim k As Integer = 0
                        For Each e As MovProducaoComp In CType(l, MovProducaoLin).Composition.Todas()
                            k += 1
                            valores = New Dictionary(Of String, Object)
                            PoeChave(valores, c)
                            valores("intNumLinha") = l.NumLinha
                            valores("intNumComp") = k
                            valores("strCodArtigo") = e.CodigoArtigo
                            valores("strLote") = e.CodigoLote
                            valores("strCodArmazem") = e.CodigoArmazem
                            valores("intTpCalculo") = CInt(e.TipoCalculo)
                            valores("fltQuantidade") = e.Qtd
                            valores("fltFator") = If(e.Fator.HasValue, CObj(e.Fator.Value), DBNull.Value)
                            bd.Insere(Comp, valores)
                        Next
                    Next
                    bd.Confirma()
                End Using
                doc.IsNew = False
            End SyncLock
        End Sub

        Private Shared Sub PoeChave(valores As Dictionary(Of String, Object), c As MovCabecalho)
            valores("strCodSeccao") = c.CodSeccao
            valores("strAbrevTpDoc") = c.AbrevTpDoc
            valores("strCodExercicio") = c.CodExercicio
            valores("intNumero") = c.Numero
        End Sub

        ''' <summary>Deletes the document's lines (and components), and its header when asked; returns the headers
        ''' deleted.</summary>
        Private Function Apaga(bd As TrabalhoBD, chave() As Object, cabecalho As Boolean) As Integer
            If Comp IsNot Nothing Then bd.Executa("DELETE FROM [" & Comp & "] WHERE " & Onde, chave)
            bd.Executa("DELETE FROM [" & Lin & "] WHERE " & Onde, chave)
            If cabecalho Then Return bd.Executa("DELETE FROM [" & Cab & "] WHERE " & Onde, chave)
            Return 0
        End Function

        ''' <summary>Deletes a saved document; erro says why it could not, or is left empty.</summary>
        Public Sub Delete(exercicio As String, seccao As String, tipoDoc As String, numero As Integer, ByRef erro As String)
            Using bd As New TrabalhoBD(App, True)
                If Apaga(bd, Pares(tipoDoc, exercicio, seccao, numero), True) > 0 Then
                    bd.Confirma()
                    erro = ""
                Else
                    erro = "O documento " & tipoDoc & " " & exercicio & "/" & numero & " da secção " & seccao & " não existe."
                End If
            End Using
        End Sub

        ''' <summary>Whether a line (or a production line's component) of a saved document moves this item.</summary>
        Friend Function UsaArtigo(codigo As String) As Boolean
            Using bd As New TrabalhoBD(App)
                If CInt(bd.Valor("SELECT COUNT(*) FROM [" & Lin & "] WHERE strCodArtigo = @a", "@a", codigo)) > 0 Then Return True
                Return Comp IsNot Nothing AndAlso CInt(bd.Valor("SELECT COUNT(*) FROM [" & Comp & "] WHERE strCodArtigo = @a", "@a", codigo)) > 0
            End Using
        End Function
    End Class

End Namespace

' Stands in for the ERP API's master tables (Eticadata.ERP: EtiAplicacao.Tabelas.*): items, references, categories,
' families, suppliers, customers, VAT rates, warehouses, units, currencies, grids, fiscal years and sections.
' Each table keeps its records in its table of the company database (db/ERPBDados.sql); Find reads the record, or
' hands out a new one flagged IsNew when the code is unknown, and Update writes it or reports in
' EtiErrorCode/EtiErrorDescription why it could not.
Imports System.Data
Imports System.Drawing
Imports System.IO

Namespace Eticadata.ERP

    ''' <summary>What every record and document carries: whether it is new, and the errors and warnings of the last
    ''' validation or save.</summary>
    Public MustInherit Class ObjetoERP
        ''' <summary>
        ''' Records derive from EntidadeERP, whose Validate clears the error fields and sets them
        ''' from Falta through Falha, which always returns False. Each table is a TabelaBD(Of T)
        ''' built with its table name, code column and description column. Find, Update and Delete
        ''' run their SQL through TrabalhoBD and let each table map its row in Le and Escreve, and
        ''' its rows in other tables in LeMais, GravaMais and ApagaMais. Update validates first,
        ''' refuses a new record whose code already exists, and calls Confirma only after the main
        ''' row and GravaMais are written. Delete checks that the record exists and that NaoApagavel
        ''' gives no reason, then removes the other tables' rows before the main row. Child rows are
        ''' saved by deleting the record's old rows and inserting its current ones again.
        ''' </summary>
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

        ' A row's column, with its default when the column is missing or NULL.
        Friend Function Txt(r As DataRow, coluna As String) As String
            Return If(Nulo(r, coluna), "", Convert.ToString(r(coluna)).Trim())
        End Function

        Friend Function Num(r As DataRow, coluna As String) As Double
            Return If(Nulo(r, coluna), 0, Convert.ToDouble(r(coluna)))
        End Function

        Friend Function Inteiro(r As DataRow, coluna As String, Optional omissao As Integer = 0) As Integer
            Return If(Nulo(r, coluna), omissao, Convert.ToInt32(r(coluna)))
        End Function

        Friend Function Bool(r As DataRow, coluna As String, Optional omissao As Boolean = False) As Boolean
            Return If(Nulo(r, coluna), omissao, Convert.ToBoolean(r(coluna)))
        End Function

        Friend Function Dat(r As DataRow, coluna As String, omissao As Date) As Date
            Return If(Nulo(r, coluna), omissao, Convert.ToDateTime(r(coluna)))
        End Function

        Friend Function Nulo(r As DataRow, coluna As String) As Boolean
            Return Not r.Table.Columns.Contains(coluna) OrElse IsDBNull(r(coluna))
        End Function

        ''' <summary>A code kept in an int column (VAT rates, customers, suppliers): the number, or NULL when the
        ''' text is none.</summary>
        Friend Function CodigoNum(codigo As String) As Object
            If IsNumeric(codigo) Then Return CInt(codigo)
            Return DBNull.Value
        End Function

        ''' <summary>A picture as kept in a varbinary column (PNG), and back.</summary>
        Friend Function Bytes(img As Image) As Object
            If img Is Nothing Then Return DBNull.Value
            Using ms As New MemoryStream
                img.Save(ms, Imaging.ImageFormat.Png)
                Return ms.ToArray()
            End Using
        End Function

        Friend Function Imagem(r As DataRow, coluna As String) As Image
            If Nulo(r, coluna) Then Return Nothing
            Using ms As New MemoryStream(CType(r(coluna), Byte())), img As Image = Image.FromStream(ms)
                Return New Bitmap(img)
            End Using
        End Function
    End Module

    ''' <summary>A table of records by code, one row each in its table of the company database (codes compare
    ''' without regard to case, as in the ERP database). Each table says how its record is read from its row and
    ''' written to it, and which rows of other tables belong to it.</summary>
    Public MustInherit Class TabelaBD(Of T As {EntidadeERP, New})
        Friend ReadOnly App As EtiAplicacao
        Private ReadOnly NomeTabela As String
        Private ReadOnly ColunaCodigo As String
        Private ReadOnly ColunaDescricao As String

        Friend Sub New(app As EtiAplicacao, tabela As String, colunaCodigo As String, Optional colunaDescricao As String = "strDescricao")
            Me.App = app
            NomeTabela = tabela
            Me.ColunaCodigo = colunaCodigo
            Me.ColunaDescricao = colunaDescricao
        End Sub

        Private Shared Function Chave(codigo As Object) As String
            If codigo Is Nothing OrElse IsDBNull(codigo) Then Return ""
            Return CStr(codigo).Trim()
        End Function

        ''' <summary>The code as its column holds it (a number in an int column).</summary>
        Private Function ValorChave(k As String) As Object
            If ColunaCodigo.StartsWith("int") AndAlso IsNumeric(k) Then Return CInt(k)
            Return k
        End Function

        Private Function Onde() As String
            Return "[" & ColunaCodigo & "] = @k"
        End Function

        ''' <summary>The record with this code, or a new one (IsNew) that carries the code.</summary>
        Public Function Find(codigo As Object) As T
            Dim k As String = Chave(codigo)
            Dim obj As New T
            obj.Codigo = k
            Using bd As New TrabalhoBD(App)
                Dim dt As DataTable = bd.Tabela("SELECT * FROM [" & NomeTabela & "] WHERE " & Onde(), "@k", ValorChave(k))
                If dt.Rows.Count = 0 Then Return obj
                obj.Codigo = Txt(dt.Rows(0), ColunaCodigo)
                Le(dt.Rows(0), obj)
                LeMais(bd, obj)
            End Using
            obj.IsNew = False
            Return obj
        End Function

        Public Function GetNew() As T
            Return New T
        End Function

        Public Sub Update(obj As T)
            If Not obj.Validate() Then Return
            Dim k As String = Chave(obj.Codigo)
            Using bd As New TrabalhoBD(App, True)
                Dim existe As Boolean = CInt(bd.Valor("SELECT COUNT(*) FROM [" & NomeTabela & "] WHERE " & Onde(), "@k", ValorChave(k))) > 0
                If obj.IsNew AndAlso existe Then
                    obj.Falha("DUPLICADO", "Já existe um registo com o código " & k & ".")
                    Return
                End If
                Dim valores As New Dictionary(Of String, Object)
                Escreve(obj, valores)
                If existe Then
                    bd.Altera(NomeTabela, valores, Onde(), "@k", ValorChave(k))
                Else
                    valores(ColunaCodigo) = ValorChave(k)
                    bd.Insere(NomeTabela, valores)
                End If
                GravaMais(bd, obj)
                bd.Confirma()
            End Using
            obj.IsNew = False
        End Sub

        Public Sub Delete(obj As T)
            obj.LimpaErros()
            Dim k As String = Chave(obj.Codigo)
            If Find(k).IsNew Then
                obj.Falha("INEXISTENTE", "Não existe registo com o código " & k & ".")
                Return
            End If
            Dim motivo As String = NaoApagavel(k)
            If motivo <> "" Then
                obj.Falha("EM_USO", motivo)
                Return
            End If
            Using bd As New TrabalhoBD(App, True)
                ApagaMais(bd, k)
                bd.Executa("DELETE FROM [" & NomeTabela & "] WHERE " & Onde(), "@k", ValorChave(k))
                bd.Confirma()
            End Using
        End Sub

        ''' <summary>Why the record can't be deleted, or "".</summary>
        Protected Overridable Function NaoApagavel(codigo As String) As String
            Return ""
        End Function

        ''' <summary>The record's fields from its row (the code is read already).</summary>
        Protected Overridable Sub Le(r As DataRow, obj As T)
            obj.Descricao = Txt(r, ColunaDescricao)
        End Sub

        ''' <summary>The record's columns to write, besides the code.</summary>
        Protected Overridable Sub Escreve(obj As T, valores As Dictionary(Of String, Object))
            valores(ColunaDescricao) = obj.Descricao
        End Sub

        ' The rows of other tables that belong to the record.
        Friend Overridable Sub LeMais(bd As TrabalhoBD, obj As T)
        End Sub

        Friend Overridable Sub GravaMais(bd As TrabalhoBD, obj As T)
        End Sub

        Friend Overridable Sub ApagaMais(bd As TrabalhoBD, codigo As String)
        End Sub

        ''' <summary>Code and description of every record, by code.</summary>
        Public Function GetLista() As DataView
            Return Lista("SELECT [" & ColunaCodigo & "] AS Codigo, [" & ColunaDescricao & "] AS Descricao FROM [" & NomeTabela & "] ORDER BY [" & ColunaCodigo & "]")
        End Function

        Protected Function Lista(sql As String, ParamArray pares() As Object) As DataView
            Using bd As New TrabalhoBD(App)
                Return bd.Tabela(sql, pares).DefaultView
            End Using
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

        ''' <summary>Family code at a level (from 0); the company database keeps level 0, the one the program sets.</summary>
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
    End Class

    Friend Class ComponenteArtigo
        Public Numero As Integer
        Public Calculo As Integer
        Public CodigoArmazem As String = ""
        Public CodigoComponente As String = ""
        Public Formula As String = ""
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
    End Class

    Public Class PrecoVendaLin
        Public Property Preco As Double
        ''' <summary>1 when the price includes VAT, 0 when not.</summary>
        Public Property Iva As Integer
        Public Property Moeda As String = ""
    End Class

    ''' <summary>Articles (Tbl_Gce_Artigos), with their sales prices, bill of materials and lots in
    ''' Tbl_Gce_ArtigosPrecos, Tbl_Gce_ArtigosComposicao and Tbl_Gce_ArtigosLotes.</summary>
    Public Class ArtigosBD
        Inherits TabelaBD(Of Artigo)

        Private UltimoCodigoInterno As Integer

        Friend Sub New(app As EtiAplicacao)
            MyBase.New(app, "Tbl_Gce_Artigos", "strCodigo")
        End Sub

        Protected Overrides Sub Le(r As DataRow, a As Artigo)
            MyBase.Le(r, a)
            a.CodigoInterno = Inteiro(r, "intCodigoInterno")
            a.TipoArtigo = Txt(r, "strTpArtigo")
            a.CodigoCategoria = Txt(r, "strCodCategoria")
            a.CodigoTaxaIvaCompra = Txt(r, "intCodTaxaIvaCompra")
            a.CodigoTaxaIvaVenda = Txt(r, "intCodTaxaIvaVenda")
            a.CodigoTaxaIvaVenda2 = Txt(r, "intCodTaxaIvaVenda2")
            a.AbrevMedCmp = Txt(r, "strAbrevMedCmp")
            a.AbrevMedVnd = Txt(r, "strAbrevMedVnd")
            a.AbrevMedStk = Txt(r, "strAbrevMedStk")
            a.NaoAfectaIntrastat = Not Bool(r, "bitAfectaIntrastat")
            a.RetencaoIRS = Bool(r, "bitRetencaoIRS")
            a.NaoMovStk = Bool(r, "bitNaoMovStk")
            a.DispAPV = Bool(r, "bitDispAPV", True)
            a.Lotes = Bool(r, "bitLotes")
            a.TipoComposicao = Inteiro(r, "intTipoComposicao")
            a.Observacoes = Txt(r, "strObs")
            a.CodigoBarras = Txt(r, "strCodBarras")
            a.Familia(0) = Txt(r, "strCodFamilia")
            a.ImagemNet = Imagem(r, "imgImagem")
        End Sub

        Protected Overrides Sub Escreve(a As Artigo, v As Dictionary(Of String, Object))
            MyBase.Escreve(a, v)
            v("intCodigoInterno") = a.CodigoInterno
            v("strTpArtigo") = a.TipoArtigo
            v("strCodCategoria") = a.CodigoCategoria
            v("intCodTaxaIvaCompra") = CodigoNum(a.CodigoTaxaIvaCompra)
            v("intCodTaxaIvaVenda") = CodigoNum(a.CodigoTaxaIvaVenda)
            v("intCodTaxaIvaVenda2") = CodigoNum(a.CodigoTaxaIvaVenda2)
            v("strAbrevMedCmp") = a.AbrevMedCmp
            v("strAbrevMedVnd") = a.AbrevMedVnd
            v("strAbrevMedStk") = a.AbrevMedStk
            v("bitAfectaIntrastat") = Not a.NaoAfectaIntrastat
            v("bitRetencaoIRS") = a.RetencaoIRS
            v("bitNaoMovStk") = a.NaoMovStk
            v("bitDispAPV") = a.DispAPV
            v("bitLotes") = a.Lotes
            v("intTipoComposicao") = a.TipoComposicao
            v("strObs") = a.Observacoes
            v("strCodBarras") = a.CodigoBarras
            v("strCodFamilia") = a.Familia(0)
            v("imgImagem") = Bytes(a.ImagemNet)
        End Sub

        Friend Overrides Sub LeMais(bd As TrabalhoBD, a As Artigo)
            For Each r As DataRow In bd.Tabela("SELECT * FROM Tbl_Gce_ArtigosPrecos WHERE strCodArtigo = @a ORDER BY intNumero", "@a", a.Codigo).Rows
                Dim p As PrecoVendaLin = a.PrecosVenda.Linha(Inteiro(r, "intNumero"))
                p.Preco = Num(r, "fltPreco")
                p.Iva = If(Bool(r, "bitIvaIncluido"), 1, 0)
                p.Moeda = Txt(r, "strAbrevMoeda")
            Next
            Dim i As Integer = 0
            For Each r As DataRow In bd.Tabela("SELECT * FROM Tbl_Gce_ArtigosComposicao WHERE strCodArtigo = @a ORDER BY intLinha", "@a", a.Codigo).Rows
                a.NumeroComponente(i) = Inteiro(r, "intNumComponente")
                a.Calculo(i) = Inteiro(r, "intTpCalculo")
                a.CodigoArmazem(i) = Txt(r, "strCodArmazem")
                a.CodigoComponente(i) = Txt(r, "strCodComponente")
                a.Formula(i) = Txt(r, "strFormula")
                i += 1
            Next
        End Sub

        Friend Overrides Sub GravaMais(bd As TrabalhoBD, a As Artigo)
            ApagaMais(bd, a.Codigo)
            For i As Integer = 1 To a.PrecosVenda.Count
                Dim p As PrecoVendaLin = a.PrecosVenda.Linha(i)
                bd.Insere("Tbl_Gce_ArtigosPrecos", New Dictionary(Of String, Object) From {
                    {"strCodArtigo", a.Codigo}, {"intNumero", i}, {"fltPreco", p.Preco}, {"bitIvaIncluido", p.Iva = 1}, {"strAbrevMoeda", p.Moeda}})
            Next
            For i As Integer = 0 To a.Componentes.Count - 1
                Dim c As ComponenteArtigo = a.Componentes(i)
                bd.Insere("Tbl_Gce_ArtigosComposicao", New Dictionary(Of String, Object) From {
                    {"strCodArtigo", a.Codigo}, {"intLinha", i}, {"intNumComponente", c.Numero}, {"intTpCalculo", c.Calculo},
                    {"strCodArmazem", c.CodigoArmazem}, {"strCodComponente", c.CodigoComponente}, {"strFormula", c.Formula}})
            Next
        End Sub

        Friend Overrides Sub ApagaMais(bd As TrabalhoBD, codigo As String)
            bd.Executa("DELETE FROM Tbl_Gce_ArtigosPrecos WHERE strCodArtigo = @a", "@a", codigo)
            bd.Executa("DELETE FROM Tbl_Gce_ArtigosComposicao WHERE strCodArtigo = @a", "@a", codigo)
        End Sub

        ''' <summary>The next free internal code; each call hands out a new one.</summary>
        Public Function DaCodigoInterno() As Integer
            SyncLock Me
                Dim maior As Object
                Using bd As New TrabalhoBD(App)
                    maior = bd.Valor("SELECT MAX(intCodigoInterno) FROM Tbl_Gce_Artigos")
                End Using
                UltimoCodigoInterno = Math.Max(UltimoCodigoInterno, If(IsDBNull(maior), 0, CInt(maior))) + 1
                Return UltimoCodigoInterno
            End SyncLock
        End Function

        ''' <summary>Whether a saved stock, purchase or production document moves the item.</summary>
        Public Function ArtigoComMovimento(codigo As String) As Boolean
            Return App.Movimentos.MovStocks.UsaArtigo(codigo) OrElse App.Movimentos.MovCompras.UsaArtigo(codigo) OrElse
                App.Movimentos.MovProducoes.UsaArtigo(codigo)
        End Function

        Protected Overrides Function NaoApagavel(codigo As String) As String
            If ArtigoComMovimento(codigo) Then Return "O artigo " & codigo & " tem movimentos."
            Return ""
        End Function

        Public Function ExisteLote(artigo As String, lote As String) As Boolean
            Using bd As New TrabalhoBD(App)
                Return CInt(bd.Valor("SELECT COUNT(*) FROM Tbl_Gce_ArtigosLotes WHERE strCodArtigo = @a AND strCodLote = @l", "@a", artigo, "@l", lote)) > 0
            End Using
        End Function

        ''' <summary>Records an item's lot with its description and its manufacture and expiry dates (as text in the
        ''' current culture).</summary>
        Public Sub GravaLote(artigo As String, lote As String, descricao As String, dataFabrico As String, dataValidade As String,
                             Optional campo6 As String = "", Optional campo7 As String = "", Optional campo8 As String = "",
                             Optional campo9 As String = "", Optional campo10 As String = "")
            Using bd As New TrabalhoBD(App, True)
                bd.Executa("DELETE FROM Tbl_Gce_ArtigosLotes WHERE strCodArtigo = @a AND strCodLote = @l", "@a", artigo, "@l", lote)
                bd.Insere("Tbl_Gce_ArtigosLotes", New Dictionary(Of String, Object) From {{"strCodArtigo", artigo}, {"strCodLote", lote},
                          {"strDescricao", descricao}, {"dtmDataFabrico", Data(dataFabrico)}, {"dtmDataValidade", Data(dataValidade)}})
                bd.Confirma()
            End Using
        End Sub

        Private Shared Function Data(texto As String) As Object
            Dim d As Date
            If Date.TryParse(texto, d) Then Return d
            Return DBNull.Value
        End Function

        Friend Function PorCodigoBarras(codigoBarras As String) As Artigo
            If String.IsNullOrEmpty(codigoBarras) Then Return Nothing
            Dim codigo As Object
            Using bd As New TrabalhoBD(App)
                codigo = bd.Valor("SELECT strCodigo FROM Tbl_Gce_Artigos WHERE strCodBarras = @b", "@b", codigoBarras)
            End Using
            Return If(codigo Is Nothing OrElse IsDBNull(codigo), Nothing, Find(codigo))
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

        ''' <summary>Family code at a level (from 0); the company database keeps level 0, the one the program sets.</summary>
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
    End Class

    ''' <summary>References (Tbl_Gce_Referencias); their articles are linked to them in Tbl_Gce_ArtigosReferencias by
    ''' the program's own SQL.</summary>
    Public Class ReferenciasBD
        Inherits TabelaBD(Of Referencia)

        Friend Sub New(app As EtiAplicacao)
            MyBase.New(app, "Tbl_Gce_Referencias", "strCodigo")
        End Sub

        Protected Overrides Sub Le(r As DataRow, ref As Referencia)
            MyBase.Le(r, ref)
            ref.CodigoGrelhaHor = Txt(r, "strCodGrelhaHor")
            ref.CodigoGrelhaVer = Txt(r, "strCodGrelhaVer")
            ref.TipoArtigo = Txt(r, "strTpArtigo")
            ref.CodigoCategoria = Txt(r, "strCodCategoria")
            ref.Observacoes = Txt(r, "strObs")
            ref.NaoAfectaIntrastat = Not Bool(r, "bitAfectaIntrastat")
            ref.RetencaoIRS = Bool(r, "bitRetencaoIRS")
            ref.NaoMovStk = Bool(r, "bitNaoMovStk")
            ref.CodigoTaxaIvaCompra = Txt(r, "intCodTaxaIvaCompra")
            ref.CodigoTaxaIvaVenda = Txt(r, "intCodTaxaIvaVenda")
            ref.AbrevMedCmp = Txt(r, "strAbrevMedCmp")
            ref.AbrevMedVnd = Txt(r, "strAbrevMedVnd")
            ref.AbrevMedStk = Txt(r, "strAbrevMedStk")
            ref.Separador1 = Txt(r, "strSeparador1")
            ref.Separador2 = Txt(r, "strSeparador2")
            ref.Separador3 = Txt(r, "strSeparador3")
            ref.Separador4 = Txt(r, "strSeparador4")
            ref.CodigoPautal = Txt(r, "strCodPautal")
            ref.Familia(0) = Txt(r, "strCodFamilia")
            ref.ImagemNet = Imagem(r, "imgImagem")
        End Sub

        Protected Overrides Sub Escreve(ref As Referencia, v As Dictionary(Of String, Object))
            MyBase.Escreve(ref, v)
            v("strCodGrelhaHor") = ref.CodigoGrelhaHor
            v("strCodGrelhaVer") = ref.CodigoGrelhaVer
            v("strTpArtigo") = ref.TipoArtigo
            v("strCodCategoria") = ref.CodigoCategoria
            v("strObs") = ref.Observacoes
            v("bitAfectaIntrastat") = Not ref.NaoAfectaIntrastat
            v("bitRetencaoIRS") = ref.RetencaoIRS
            v("bitNaoMovStk") = ref.NaoMovStk
            v("intCodTaxaIvaCompra") = CodigoNum(ref.CodigoTaxaIvaCompra)
            v("intCodTaxaIvaVenda") = CodigoNum(ref.CodigoTaxaIvaVenda)
            v("strAbrevMedCmp") = ref.AbrevMedCmp
            v("strAbrevMedVnd") = ref.AbrevMedVnd
            v("strAbrevMedStk") = ref.AbrevMedStk
            v("strSeparador1") = ref.Separador1
            v("strSeparador2") = ref.Separador2
            v("strSeparador3") = ref.Separador3
            v("strSeparador4") = ref.Separador4
            v("strCodPautal") = ref.CodigoPautal
            v("strCodFamilia") = ref.Familia(0)
            v("imgImagem") = Bytes(ref.ImagemNet)
        End Sub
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

        Friend Sub New(app As EtiAplicacao)
            MyBase.New(app, "Tbl_Gce_Familias", "strCodigo")
        End Sub

        Protected Overrides Sub Le(r As DataRow, f As Familia)
            MyBase.Le(r, f)
            f.CodTpFamilia = Txt(r, "strCodTpFamilia")
        End Sub

        Protected Overrides Sub Escreve(f As Familia, v As Dictionary(Of String, Object))
            MyBase.Escreve(f, v)
            v("strCodTpFamilia") = f.CodTpFamilia
        End Sub

        ''' <summary>Code and description of the families whose family type is of this level.</summary>
        Public Function GetLstFamilias1(nivel As Integer) As DataView
            Return Lista("SELECT f.strCodigo AS Codigo, f.strDescricao AS Descricao FROM Tbl_Gce_Familias f " &
                         "JOIN Tbl_Gce_TiposFamilias t ON t.strCodigo = f.strCodTpFamilia WHERE t.intNivel = @n ORDER BY f.strCodigo", "@n", nivel)
        End Function
    End Class

    Public Class TipoFamilia
        Inherits EntidadeERP
        Public Property Nivel As Integer
    End Class

    Public Class TipoFamiliasBD
        Inherits TabelaBD(Of TipoFamilia)

        Friend Sub New(app As EtiAplicacao)
            MyBase.New(app, "Tbl_Gce_TiposFamilias", "strCodigo")
        End Sub

        Protected Overrides Sub Le(r As DataRow, t As TipoFamilia)
            MyBase.Le(r, t)
            t.Nivel = Inteiro(r, "intNivel")
        End Sub

        Protected Overrides Sub Escreve(t As TipoFamilia, v As Dictionary(Of String, Object))
            MyBase.Escreve(t, v)
            v("intNivel") = t.Nivel
        End Sub

        Public Function lstTpFamilias() As DataTable
            Return Lista("SELECT strCodigo AS Codigo, strDescricao AS Descricao, intNivel AS Nivel FROM Tbl_Gce_TiposFamilias ORDER BY strCodigo").Table
        End Function
    End Class

    Public Class Fornecedor
        Inherits EntidadeERP
        Public Property Nome As String = ""
        Public Property MoradaLin1 As String = ""
        Public Property Postal As String = ""
        Public Property Obs As String = ""

        Friend ReadOnly CamposAdicionais As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>A user field (a CA_ column of the supplier) by name; Nothing when the supplier has none of that
        ''' name or it is empty.</summary>
        Public ReadOnly Property CampoAdicional(nome As String) As Object
            Get
                Dim v As Object = Nothing
                CamposAdicionais.TryGetValue(nome, v)
                Return v
            End Get
        End Property
    End Class

    ''' <summary>Suppliers (Tbl_Fornecedores, by number); the description is the name.</summary>
    Public Class FornecedoresBD
        Inherits TabelaBD(Of Fornecedor)

        Friend Sub New(app As EtiAplicacao)
            MyBase.New(app, "Tbl_Fornecedores", "intCodigo", "strNome")
        End Sub

        Protected Overrides Sub Le(r As DataRow, f As Fornecedor)
            MyBase.Le(r, f)
            f.Nome = f.Descricao
            f.MoradaLin1 = Txt(r, "strMorada1")
            f.Postal = Txt(r, "strCodPostal")
            f.Obs = Txt(r, "strObs")
            For Each c As DataColumn In r.Table.Columns
                If c.ColumnName.StartsWith("CA_") AndAlso Not IsDBNull(r(c)) Then f.CamposAdicionais(c.ColumnName) = r(c)
            Next
        End Sub

        Protected Overrides Sub Escreve(f As Fornecedor, v As Dictionary(Of String, Object))
            v("strNome") = f.Nome
            v("strMorada1") = f.MoradaLin1
            v("strCodPostal") = f.Postal
            v("strObs") = f.Obs
        End Sub

        Public Function GetLstFornecedoresActivos() As DataView
            Return Lista("SELECT intCodigo AS Codigo, strNome AS Nome FROM Tbl_Fornecedores WHERE ISNULL(bitInactivo, 0) = 0 ORDER BY intCodigo")
        End Function
    End Class

    Public Class Cliente
        Inherits EntidadeERP
        Public Property IsentoIVA As Boolean
        Public Property CodMotivoIsencaoIVA As String = ""
        Public Property MotivoIsencaoIVA As String = ""
    End Class

    ''' <summary>Customers (Tbl_Clientes, by number); the description is the name.</summary>
    Public Class ClientesBD
        Inherits TabelaBD(Of Cliente)

        Friend Sub New(app As EtiAplicacao)
            MyBase.New(app, "Tbl_Clientes", "intCodigo", "strNome")
        End Sub

        Protected Overrides Sub Le(r As DataRow, c As Cliente)
            MyBase.Le(r, c)
            c.IsentoIVA = Bool(r, "bitIsentoIVA")
            c.CodMotivoIsencaoIVA = Txt(r, "strCodMotivoIsencaoIVA")
            c.MotivoIsencaoIVA = Txt(r, "strMotivoIsencaoIVA")
        End Sub

        Protected Overrides Sub Escreve(c As Cliente, v As Dictionary(Of String, Object))
            MyBase.Escreve(c, v)
            v("bitIsentoIVA") = c.IsentoIVA
            v("strCodMotivoIsencaoIVA") = c.CodMotivoIsencaoIVA
            v("strMotivoIsencaoIVA") = c.MotivoIsencaoIVA
        End Sub
    End Class

    Public Class Categoria
        Inherits EntidadeERP
    End Class

    Public Class CategoriasBD
        Inherits TabelaBD(Of Categoria)

        Friend Sub New(app As EtiAplicacao)
            MyBase.New(app, "Tbl_Gce_Categorias", "strCodigo")
        End Sub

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

        Friend Sub New(app As EtiAplicacao)
            MyBase.New(app, "Tbl_Taxas_Iva", "intCodigo")
        End Sub

        Protected Overrides Sub Le(r As DataRow, t As TaxaIva)
            MyBase.Le(r, t)
            t.Taxa = Num(r, "fltTaxa")
        End Sub

        Protected Overrides Sub Escreve(t As TaxaIva, v As Dictionary(Of String, Object))
            MyBase.Escreve(t, v)
            v("fltTaxa") = t.Taxa
        End Sub

        Public Function GetLstTaxasIvas() As DataView
            Return Lista("SELECT intCodigo AS Codigo, strDescricao AS Descricao, fltTaxa AS Taxa FROM Tbl_Taxas_Iva ORDER BY intCodigo")
        End Function
    End Class

    Public Class Armazem
        Inherits EntidadeERP
    End Class

    Public Class ArmazensBD
        Inherits TabelaBD(Of Armazem)

        Friend Sub New(app As EtiAplicacao)
            MyBase.New(app, "Tbl_Gce_Armazens", "strCodigo")
        End Sub

        Public Function lstArmazens() As DataTable
            Return GetLista().Table
        End Function
    End Class

    Public Class Unidade
        Inherits EntidadeERP
    End Class

    Public Class UnidadesBD
        Inherits TabelaBD(Of Unidade)

        Friend Sub New(app As EtiAplicacao)
            MyBase.New(app, "Tbl_Gce_Unidades", "strAbreviatura")
        End Sub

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
    End Class

    ''' <summary>Grids (Tbl_Gce_Grelhas) and their lines in order (Tbl_Gce_GrelhasLinhas).</summary>
    Public Class GrelhasBD
        Inherits TabelaBD(Of Grelha)

        Friend Sub New(app As EtiAplicacao)
            MyBase.New(app, "Tbl_Gce_Grelhas", "strCodigo")
        End Sub

        Friend Overrides Sub LeMais(bd As TrabalhoBD, g As Grelha)
            Dim i As Integer = 0
            For Each r As DataRow In bd.Tabela("SELECT strCodigo, strDescricao FROM Tbl_Gce_GrelhasLinhas WHERE strCodGrelha = @g ORDER BY intOrdem", "@g", g.Codigo).Rows
                g.CodGrelha(i) = Txt(r, "strCodigo")
                g.DescricaoLinhaGrelha(i) = Txt(r, "strDescricao")
                i += 1
            Next
        End Sub

        Friend Overrides Sub GravaMais(bd As TrabalhoBD, g As Grelha)
            ApagaMais(bd, g.Codigo)
            For i As Integer = 0 To g.CountLin - 1
                bd.Insere("Tbl_Gce_GrelhasLinhas", New Dictionary(Of String, Object) From {
                    {"strCodGrelha", g.Codigo}, {"strCodigo", g.CodGrelha(i)}, {"strDescricao", g.DescricaoLinhaGrelha(i)}, {"intOrdem", i}})
            Next
        End Sub

        Friend Overrides Sub ApagaMais(bd As TrabalhoBD, codigo As String)
            bd.Executa("DELETE FROM Tbl_Gce_GrelhasLinhas WHERE strCodGrelha = @g", "@g", codigo)
        End Sub
    End Class

    Public Class ExercicioERP
        Inherits EntidadeERP
    End Class

    Public Class ExerciciosBD
        Inherits TabelaBD(Of ExercicioERP)

        Friend Sub New(app As EtiAplicacao)
            MyBase.New(app, "Tbl_Exercicios", "strCodigo")
        End Sub
    End Class

    Public Class SeccaoERP
        Inherits EntidadeERP
    End Class

    Public Class SeccoesBD
        Inherits TabelaBD(Of SeccaoERP)

        Friend Sub New(app As EtiAplicacao)
            MyBase.New(app, "Tbl_Seccoes", "strCodigo")
        End Sub
    End Class

End Namespace

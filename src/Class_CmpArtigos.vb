''' <summary>
''' Holds one article's data and inserts it as a new row of Tbl_Artigos through GravaArtigo. The
''' IVA, family and category objects start as empty instances, but the supplier starts as Nothing,
''' so the supplier must be assigned before saving. Class_CmpDocumentos_Linhas embeds one instance
''' per line and reads its codes, purchase price and quantity when it writes a history line.
''' GravaArtigo does not write quantidade; GravaLinha writes it as the line quantity. GravaArtigo
''' only inserts, and nothing here reads or updates an existing article.
''' </summary>
Public Class Class_CmpArtigos

    Private intId As Integer = 0
    Private strCodArtigo As String = String.Empty
    Private strCodBarras As String = String.Empty
    ''' <summary>
    ''' Starts as Nothing, unlike the other object fields. GravaArtigo reads fornedor.codFornecedor
    ''' before its Try block, so an unassigned supplier raises an exception to the caller instead of
    ''' returning False.
    ''' </summary>
    Private cFornecedor As Class_CmpFornecedores
    Private strReferenciaFornecedor As String = String.Empty
    Private strDescricao As String = String.Empty
    Private cIva As Class_CmpTaxasIVA = New Class_CmpTaxasIVA
    Private strCodTipoUnidade As String = String.Empty
    Private cFamilia As Class_CmpFamilias = New Class_CmpFamilias
    Private cCategoria As Class_CmpCategorias = New Class_CmpCategorias
    ''' <summary>
    ''' Stored as fltPrecoCompra by GravaArtigo, and also written as the line unit price
    ''' fltPrecoUnit by Class_CmpDocumentos_Linhas.GravaLinha.
    ''' </summary>
    Private fltPrecoCompra As Double = 0
    Private fltQuantidade As Double = 0
    Private bitControlaLotes As Boolean
    Private bitControlaSeries As Boolean
    Private bitNovo As Boolean
    Private fltPrecoVenda As Double = 0
    Private bitIvaIncluido As Boolean

    Public Property Id() As Integer
        Get
            Return Me.intId
        End Get
        Set(ByVal value As Integer)
            Me.intId = value
        End Set
    End Property

    Public Property codArtigo() As String
        Get
            Return Me.strCodArtigo
        End Get
        Set(ByVal value As String)
            Me.strCodArtigo = value
        End Set
    End Property

    Public Property codBarras() As String
        Get
            Return Me.strCodBarras
        End Get
        Set(ByVal value As String)
            Me.strCodBarras = value
        End Set
    End Property

    Public Property fornedor() As Class_CmpFornecedores
        Get
            Return Me.cFornecedor
        End Get
        Set(ByVal value As Class_CmpFornecedores)
            Me.cFornecedor = value
        End Set
    End Property

    Public Property referenciaFornecedor() As String
        Get
            Return Me.strReferenciaFornecedor
        End Get
        Set(ByVal value As String)
            Me.strReferenciaFornecedor = value
        End Set
    End Property

    Public Property descricao() As String
        Get
            Return Me.strDescricao
        End Get
        Set(ByVal value As String)
            Me.strDescricao = value
        End Set
    End Property

    Public Property IVA() As Class_CmpTaxasIVA
        Get
            Return Me.cIva
        End Get
        Set(ByVal value As Class_CmpTaxasIVA)
            Me.cIva = value
        End Set
    End Property

    Public Property codTipoUnidade() As String
        Get
            Return Me.strCodTipoUnidade
        End Get
        Set(ByVal value As String)
            Me.strCodTipoUnidade = value
        End Set
    End Property

    Public Property familia() As Class_CmpFamilias
        Get
            Return Me.cFamilia
        End Get
        Set(ByVal value As Class_CmpFamilias)
            Me.cFamilia = value
        End Set
    End Property

    Public Property categoria() As Class_CmpCategorias
        Get
            Return Me.cCategoria
        End Get
        Set(ByVal value As Class_CmpCategorias)
            Me.cCategoria = value
        End Set
    End Property

    Public Property precoCompra() As Double
        Get
            Return Me.fltPrecoCompra
        End Get
        Set(ByVal value As Double)
            Me.fltPrecoCompra = value
        End Set
    End Property

    Public Property quantidade() As Double
        Get
            Return Me.fltQuantidade
        End Get
        Set(ByVal value As Double)
            Me.fltQuantidade = value
        End Set
    End Property

    Public Property controlaLotes() As Boolean
        Get
            Return Me.bitControlaLotes
        End Get
        Set(ByVal value As Boolean)
            Me.bitControlaLotes = value
        End Set
    End Property

    Public Property controlaSeries() As Boolean
        Get
            Return Me.bitControlaSeries
        End Get
        Set(ByVal value As Boolean)
            Me.bitControlaSeries = value
        End Set
    End Property

    Public Property novo() As Boolean
        Get
            Return Me.bitNovo
        End Get
        Set(ByVal value As Boolean)
            Me.bitNovo = value
        End Set
    End Property

    Public Property precoVenda() As Double
        Get
            Return Me.fltPrecoVenda
        End Get
        Set(ByVal value As Double)
            Me.fltPrecoVenda = value
        End Set
    End Property

    Public Property ivaIncluido() As Boolean
        Get
            Return Me.bitIvaIncluido
        End Get
        Set(ByVal value As Boolean)
            Me.bitIvaIncluido = value
        End Set
    End Property

    ''' <summary>
    ''' Inserts this article as one new row on a fresh connection. It returns True only when
    ''' ExecuteNonQuery completes. An error during open or execute is logged under "GRAVA ARTIGO",
    ''' shown in a message box and returned as False.
    ''' </summary>
    Public Function GravaArtigo() As Boolean

        Dim result As Boolean = False

        Dim myConn As SqlClient.SqlConnection = New SqlClient.SqlConnection(Class_RstGlobais.conecçao)
        Dim myCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim strQuery As String = String.Empty

        ' The registration timestamp is embedded as a quoted 'yyyy-MM-dd HH:mm:ss' literal from
        ' the local clock. The IVA rate and both prices go in through
        ' Class_RstGlobais.DoubleToQuery, the four flags become literal 1 or 0, and every text
        ' value is a named parameter. For example, controlaLotes = True and novo = False put 1
        ' into bitControlaLotes and 0 into bitNovo. Columns and values match by position, so a new
        ' column needs an entry at the same place in both lists.
        strQuery = "INSERT INTO Tbl_Artigos (dtmDataRegisto, strUserRegisto, strCodArtigo, strCodBarras, strCodFornecedor, strReferenciaFornecedor, strDescricao, intCodIVA , fltIVA, strCodTipoUnidade, strCodFamilia, strCategoria, fltPrecoCompra, bitControlaLotes, bitControlaSeries, bitNovo, fltPrecoVenda, bitIvaIncluido) VALUES ('" _
            & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & "', " _
            & "@strUserRegisto, " _
            & "@strCodArtigo, " _
            & "@strCodBarras, " _
            & "@strCodFornecedor, " _
            & "@strReferenciaFornecedor, " _
            & "@strDescricao, " _
            & "@intCodIVA, " _
            & Class_RstGlobais.DoubleToQuery(Me.IVA.valorTaxa) & ", " _
            & "@strCodTipoUnidade, " _
            & "@strCodFamilia, " _
            & "@strCategoria, " _
            & Class_RstGlobais.DoubleToQuery(Me.precoCompra) & ", " _
            & If(Me.controlaLotes, 1, 0) & ", " _
            & If(Me.controlaSeries, 1, 0) & ", " _
            & If(Me.novo, 1, 0) _
            & ", " & Class_RstGlobais.DoubleToQuery(Me.precoVenda) & ", " _
            & If(Me.ivaIncluido, 1, 0) & ")"

        ' Each If(x, String.Empty) replaces a Nothing property with an empty string, so the
        ' parameter always carries a value.
        myCmd.Parameters.AddWithValue("@strUserRegisto", If(Class_RstGlobais.GlobalUtilizador, String.Empty))
        myCmd.Parameters.AddWithValue("@strCodArtigo", If(Me.codArtigo, String.Empty))
        myCmd.Parameters.AddWithValue("@strCodBarras", If(Me.codBarras, String.Empty))
        ' This runs before the Try, so a Nothing supplier, IVA, family or category object throws
        ' here and is not caught by this method.
        myCmd.Parameters.AddWithValue("@strCodFornecedor", If(Me.fornedor.codFornecedor, String.Empty))
        myCmd.Parameters.AddWithValue("@strReferenciaFornecedor", If(Me.referenciaFornecedor, String.Empty))
        myCmd.Parameters.AddWithValue("@strDescricao", If(Me.descricao, String.Empty))
        ' The IVA code goes in as a parameter, while the rate valorTaxa from the same IVA object
        ' is embedded in the query text.
        myCmd.Parameters.AddWithValue("@intCodIVA", If(Me.IVA.codIVA, String.Empty))
        myCmd.Parameters.AddWithValue("@strCodTipoUnidade", If(Me.codTipoUnidade, String.Empty))
        myCmd.Parameters.AddWithValue("@strCodFamilia", If(Me.familia.codFamilia, String.Empty))
        ' The category column receives the category name, not codCategoria.
        myCmd.Parameters.AddWithValue("@strCategoria", If(Me.categoria.nomeCategoria, String.Empty))

        Try

            ' The connection opens inside the Try, so a failed open takes the same log, message
            ' and False path as a failed insert.
            myConn.Open()
            myCmd.Connection = myConn
            myCmd.CommandText = strQuery

            myCmd.ExecuteNonQuery()

            result = True

        Catch ex As Exception
            Log("ERRO: " & ex.Message & vbLf & "FONTE:" & ex.Source & vbLf & "DETALHE:" & ex.StackTrace, "GRAVA ARTIGO")
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace)
            result = False
        Finally
            ' This runs on success and on failure. Closing a SqlConnection that never opened does
            ' not throw, so no guard is needed after a failed Open.
            myConn.Close()
            myCmd = Nothing
            myConn = Nothing
        End Try

        Return result

    End Function

End Class

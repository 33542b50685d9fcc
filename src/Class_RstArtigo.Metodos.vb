Imports System.Data.SqlClient
Imports System.Linq

Partial Public Class Class_RstArtigo

    ''' <summary>
    ''' Connection to the ERP company database, built like the program's other direct ERP reads.
    ''' </summary>
    Private Shared Function ConexaoERP() As String
        Return "Data Source=" & Class_RstGlobais.Server & "; Initial Catalog=" & Class_RstGlobais.BDados & "; user=" & Class_RstGlobais.usersql & "; password=" & Class_RstGlobais.Pass
    End Function

    Private Shared Function Tabela(query As String, ParamArray parametros() As SqlParameter) As DataTable
        Dim dt As New DataTable
        Try
            Dim da As New SqlDataAdapter(query, Class_RstGlobais.conexao)
            da.SelectCommand.Parameters.AddRange(parametros)
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        Return dt
    End Function

    Private Shared Function Valor(query As String, ParamArray parametros() As SqlParameter) As Object
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Try
            cn.Open()
            Using cmd As New SqlCommand(query, cn)
                cmd.Parameters.AddRange(parametros)
                Dim res As Object = cmd.ExecuteScalar
                Return If(IsDBNull(res), Nothing, res)
            End Using
        Catch ex As Exception
            Return Nothing
        Finally
            cn.Close()
        End Try
    End Function

    Private Shared Function Par(nome As String, v As Object) As SqlParameter
        Return New SqlParameter(nome, SqlDbType.NVarChar) With {.Value = If(v Is Nothing, CObj(String.Empty), v)}
    End Function

    ''' <summary>
    ''' The ERP articles as Codigo, Descricao and Inativo, by code; inactive ones only when
    ''' mostrarInativos is True.
    ''' </summary>
    Public Shared Function GetLista(ByVal mostrarInativos As Boolean) As DataTable
        Return Tabela("SELECT strCodigo AS Codigo, strDescricao AS Descricao, bitInactivo AS Inativo FROM View_ERP_Artigos" &
                      If(mostrarInativos, "", " WHERE bitInactivo = 0") & " ORDER BY strCodigo")
    End Function

    ''' <summary>
    ''' The codes of the active ERP articles.
    ''' </summary>
    Public Shared Function GetListaSimples() As List(Of String)
        Return GetLista(False).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Codigo"))).ToList
    End Function

    ''' <summary>
    ''' The article's description, read on the caller's connection and transaction when given.
    ''' An unknown article gives an empty string.
    ''' </summary>
    Public Shared Function GetNomeArtigo(ByVal codigo As String, ByVal conn As SqlConnection, ByVal trans As SqlTransaction) As String
        Const query As String = "SELECT strDescricao FROM View_ERP_Artigos WHERE strCodigo = @Codigo"
        If conn Is Nothing Then Return If(Valor(query, Par("@Codigo", codigo)), String.Empty).ToString
        Using cmd As New SqlCommand(query, conn, trans)
            cmd.Parameters.Add(Par("@Codigo", codigo))
            Dim res As Object = cmd.ExecuteScalar
            Return If(res Is Nothing OrElse IsDBNull(res), String.Empty, res.ToString)
        End Using
    End Function

    ''' <summary>
    ''' Category, VAT code, sale unit and family that a new ERP article takes from its model.
    ''' codigo may be the model code or an article code model.colour.size; then the part before
    ''' the first '.' is the model. False when no model is found.
    ''' </summary>
    Public Shared Function getDadosArtigo(ByRef categoria As String, ByRef iva As String, ByRef unidade As String, ByRef familia As String, ByVal codigo As String) As Boolean
        Dim modelos As New List(Of String) From {If(codigo, String.Empty)}
        If modelos(0).Contains(".") Then modelos.Add(modelos(0).Substring(0, modelos(0).IndexOf(".")))

        For Each modelo As String In modelos
            Dim dt As DataTable = Tabela("SELECT strCodTipoArtigo, intCodIVA, strCodUnidade, strCodFamilia FROM Tbl_Modelo WHERE strCodigo = @Codigo", Par("@Codigo", modelo))
            If dt.Rows.Count > 0 Then
                Dim r As DataRow = dt.Rows(0)
                categoria = r("strCodTipoArtigo").ToString
                iva = r("intCodIVA").ToString
                unidade = r("strCodUnidade").ToString
                familia = r("strCodFamilia").ToString
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' The lines of a production order that are ready for dispatch, one per player and size.
    ''' </summary>
    Public Shared Function getArtigosExpedicao(ByVal numOF As String) As DataTable
        Return Tabela("SELECT l.strNumOfCab AS col_numOf, l.strCodModelo AS col_cod_modelo, COALESCE(m.strDescricao, l.strDescArtigo) AS col_desc_modelo, " &
                      "l.strDescTamanho AS col_tamanho, l.strNomeJogador AS col_nome_jogador, l.fltQtd AS col_qtd, l.strNumJogador AS col_num_jogador, " &
                      "l.strCodArtigo AS col_cod_artigo, l.strSSCC AS col_sscc, l.strCodJogador AS col_cod_jogador " &
                      "FROM Mov_OrdemProducao_Lin l LEFT JOIN Tbl_Modelo m ON m.strCodigo = l.strCodModelo " &
                      "WHERE l.strNumOfCab = @NumOF AND l.bitEliminado = 0 " &
                      "ORDER BY l.strCodModelo, l.strNomeJogador, l.strDescTamanho", Par("@NumOF", numOF))
    End Function

    ''' <summary>
    ''' Available stock of the article: quantity on pallets that are not deleted and sit where
    ''' stock counts.
    ''' </summary>
    Public Shared Function getStock(ByVal artigo As String) As Double
        Return CDbl(If(Valor("SELECT SUM(CASE (CAST(bitStock AS INT) * intMultiplicacao) WHEN 1 THEN fltQtdActual ELSE 0 END) FROM USR_RST3_VIEW_SSCCs WHERE bitEliminado = 0 AND strArtigoCodigo = @Artigo", Par("@Artigo", artigo)), 0))
    End Function

    ''' <summary>
    ''' All the article's quantity on pallets that are not deleted, wherever they are.
    ''' </summary>
    Public Shared Function getStockTotalArtigo(ByVal artigo As String) As Double
        Return CDbl(If(Valor("SELECT SUM(fltQtdActual) FROM USR_RST3_VIEW_SSCCs WHERE bitEliminado = 0 AND strArtigoCodigo = @Artigo", Par("@Artigo", artigo)), 0))
    End Function

    ''' <summary>
    ''' Available stock of the article on one pallet.
    ''' </summary>
    Public Shared Function getStockDisponivelSSCC(ByVal artigo As String, ByVal sscc As String) As Double
        Return CDbl(If(Valor("SELECT SUM(CASE (CAST(bitStock AS INT) * intMultiplicacao) WHEN 1 THEN fltQtdActual ELSE 0 END) FROM USR_RST3_VIEW_SSCCs WHERE bitEliminado = 0 AND strArtigoCodigo = @Artigo AND strIA_00_SSCC = @SSCC", Par("@Artigo", artigo), Par("@SSCC", sscc)), 0))
    End Function

    ''' <summary>
    ''' The default location set on the article's record, or an empty string.
    ''' </summary>
    Public Shared Function GetLocalizacao(ByVal artigo As String) As String
        Return If(Valor("SELECT strLocalizacao FROM View_ERP_Artigos WHERE strCodigo = @Codigo", Par("@Codigo", artigo)), String.Empty).ToString
    End Function

    ''' <summary>
    ''' Sets the article's reference cost price in the ERP. False when the article does not exist
    ''' or the update fails.
    ''' </summary>
    Public Shared Function AlteraPCR(ByVal codigo As String, ByVal pcr As Decimal) As Boolean
        Dim cn As New SqlConnection(ConexaoERP())
        Try
            cn.Open()
            Using cmd As New SqlCommand("UPDATE Tbl_Gce_Artigos SET fltPCR = @PCR WHERE strCodigo = @Codigo", cn)
                cmd.Parameters.Add("@PCR", SqlDbType.Float).Value = CDbl(pcr)
                cmd.Parameters.Add(Par("@Codigo", codigo))
                Return cmd.ExecuteNonQuery() > 0
            End Using
        Catch ex As Exception
            Return False
        Finally
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' ERP VAT rates for a lookup: col_codigo, col_descricao.
    ''' </summary>
    Public Shared Function getViewIva() As DataTable
        Return Tabela("SELECT intCodigo AS col_codigo, strDescricao AS col_descricao FROM View_ERP_TaxasIva ORDER BY intCodigo")
    End Function

    ''' <summary>
    ''' ERP units of measure for a lookup: col_abreviatura, col_descricao.
    ''' </summary>
    Public Shared Function getViewUnidadesMedida() As DataTable
        Return Tabela("SELECT strAbreviatura AS col_abreviatura, strDescricao AS col_descricao FROM View_ERP_UnidadesMedida ORDER BY strAbreviatura")
    End Function

    ''' <summary>
    ''' ERP article categories for a lookup: col_codigo, col_descricao.
    ''' </summary>
    Public Shared Function getViewCategoriasArtigo() As DataTable
        Return Tabela("SELECT strCodigo AS col_codigo, strDescricao AS col_descricao FROM View_ERP_Categorias ORDER BY strCodigo")
    End Function

End Class

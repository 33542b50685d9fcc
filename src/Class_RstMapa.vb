Imports System.Linq
Imports System.Data.SqlClient

''' <summary>
''' A map: a saved query over one SQL view, grouped by family and opened from FormMapas. The maps
''' a profile may open are in Tbl_Mapas_Perfis; the filters offered, the identifying columns and
''' the users' saved grid layouts (Vista) hang off the map.
''' </summary>
Public Class Class_RstMapa

    Public Property Id As Integer
    Public Property Familia As String = String.Empty
    Public Property Nome As String = String.Empty
    Public Property View As String = String.Empty

    Private Shared Function LerTabela(query As String, conexao As String, ParamArray parametros() As SqlParameter) As DataTable
        Dim dt As New DataTable
        dt.Locale = System.Globalization.CultureInfo.InvariantCulture
        Dim da As New SqlDataAdapter(query, conexao)
        da.SelectCommand.Parameters.AddRange(parametros)
        da.Fill(dt)
        Return dt
    End Function

    Private Shared Function Par(nome As String, valor As Object) As SqlParameter
        Return New SqlParameter(nome, If(valor, CObj(String.Empty)))
    End Function

    ''' <summary>
    ''' A view name as a bracketed SQL identifier.
    ''' </summary>
    Private Shared Function Identificador(nome As String) As String
        Return "[" & nome.Trim.TrimStart("["c).TrimEnd("]"c).Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' The map's query, "SELECT * FROM " and its view, or an empty string when the family and name
    ''' give no map.
    ''' </summary>
    Public Function GetView() As String
        Try
            Dim dt As DataTable = LerTabela("SELECT strView FROM Tbl_Mapas WHERE strFamilia = @Familia AND strNome = @Nome AND bitEliminado = 0", Class_RstGlobais.conexao,
                                         Par("@Familia", Familia), Par("@Nome", Nome))
            If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) AndAlso CStr(dt.Rows(0)(0)) <> "" Then Return "SELECT * FROM " & CStr(dt.Rows(0)(0))
        Catch ex As Exception
        End Try
        Return String.Empty
    End Function

    ''' <summary>
    ''' The tree of maps the profile may open: one root row per family (col_familia NULL, the family
    ''' in col_mapa) and one row per map under it (col_familia = family, col_mapa = map name,
    ''' col_query its query, col_vista its view, col_id its id). Columns, in order: col_familia,
    ''' col_mapa, col_query, col_vista, col_layout, col_user, col_col_identificadora,
    ''' col_formulario, col_filtro_aplicado, col_id.
    ''' </summary>
    Public Shared Function GetView(ByVal idPerfil As Integer) As DataTable
        Dim arvore As New DataTable
        For Each c As String In {"col_familia", "col_mapa", "col_query", "col_vista", "col_layout", "col_user", "col_col_identificadora", "col_formulario", "col_filtro_aplicado"}
            arvore.Columns.Add(c, GetType(String))
        Next
        arvore.Columns.Add("col_id", GetType(Integer))

        Try
            Dim mapas As DataTable = LerTabela("SELECT intId, strFamilia, strNome, strView FROM Tbl_Mapas WHERE bitEliminado = 0 " &
                                            "AND intId IN (SELECT intIdMapa FROM Tbl_Mapas_Perfis WHERE intIdPerfil = @Perfil) ORDER BY strFamilia, strNome",
                                            Class_RstGlobais.conexao, New SqlParameter("@Perfil", idPerfil))
            Dim familias As New List(Of String)
            For Each r As DataRow In mapas.Rows
                Dim familia As String = r("strFamilia").ToString
                If Not familias.Contains(familia) Then
                    familias.Add(familia)
                    arvore.Rows.Add(DBNull.Value, familia, "", "", "", "", "", "", "", 0)
                End If
                Dim vista As String = r("strView").ToString
                arvore.Rows.Add(familia, r("strNome").ToString, If(vista = "", "", "SELECT * FROM " & vista), vista, "", "", "", "", "", CInt(r("intId")))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return arvore
    End Function

    ''' <summary>
    ''' The id of the map with this family and name, or 0.
    ''' </summary>
    Public Shared Sub GetId(ByRef id As Integer, ByVal familia As String, ByVal nome As String)
        id = 0
        Try
            Dim dt As DataTable = LerTabela("SELECT intId FROM Tbl_Mapas WHERE strFamilia = @Familia AND strNome = @Nome AND bitEliminado = 0", Class_RstGlobais.conexao,
                                         Par("@Familia", familia), Par("@Nome", nome))
            If dt.Rows.Count > 0 Then id = CInt(dt.Rows(0)(0))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The map's data. view is either a view name or the map's query as FormMapas builds it
    ''' (its SELECT with the applied filters).
    ''' </summary>
    Public Shared Function GetMapaView(ByVal view As String) As DataTable
        If String.IsNullOrWhiteSpace(view) Then Return New DataTable
        Dim query As String = If(view.TrimStart.StartsWith("SELECT ", StringComparison.OrdinalIgnoreCase), view, "SELECT * FROM " & Identificador(view))
        Try
            Return LerTabela(query, Class_RstGlobais.conexao)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "BE TRACE")
            Return New DataTable
        End Try
    End Function

    ''' <summary>
    ''' The columns of a table or view: Coluna (name) and Tipo (its .NET type name: String, Int32,
    ''' Double, DateTime, Boolean, ...), read from an empty result of the view.
    ''' </summary>
    Public Shared Function GetColunasTabela(ByVal tabela As String) As DataTable
        Dim colunas As New DataTable
        colunas.Columns.Add("Coluna", GetType(String))
        colunas.Columns.Add("Tipo", GetType(String))
        If String.IsNullOrWhiteSpace(tabela) Then Return colunas
        Try
            Dim vazia As DataTable = LerTabela("SELECT * FROM " & Identificador(tabela) & " WHERE 1 = 0", Class_RstGlobais.conexao)
            For Each c As DataColumn In vazia.Columns
                colunas.Rows.Add(c.ColumnName, c.DataType.Name)
            Next
        Catch ex As Exception
        End Try
        Return colunas
    End Function

    ''' <summary>
    ''' Every column of the view as a possible filter of the map: Selecionado (it is a filter of
    ''' map idMapa), Coluna, Tipo and Filtro (the filter's caption, the column name when unset).
    ''' </summary>
    Public Shared Function GetFiltrosView(ByVal view As String, ByVal idMapa As Integer) As DataTable
        Dim resultado As New DataTable
        resultado.Columns.Add("Selecionado", GetType(Boolean))
        resultado.Columns.Add("Coluna", GetType(String))
        resultado.Columns.Add("Tipo", GetType(String))
        resultado.Columns.Add("Filtro", GetType(String))

        Dim definidos As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each f As Filtro In Filtro.getTodos(idMapa)
            definidos(f.NomeColuna) = f.NomeFiltro
        Next
        For Each r As DataRow In GetColunasTabela(view).Rows
            Dim coluna As String = CStr(r("Coluna"))
            Dim selecionado As Boolean = definidos.ContainsKey(coluna)
            resultado.Rows.Add(selecionado, coluna, r("Tipo"), If(selecionado, definidos(coluna), coluna))
        Next
        Return resultado
    End Function

    ''' <summary>
    ''' A filter the map offers: a column of its view, the caption shown, the column's type and
    ''' whether it must be filled before the map runs.
    ''' </summary>
    Public Class Filtro
        Public Property NomeColuna As String = String.Empty
        Public Property NomeFiltro As String = String.Empty
        Public Property TipoColuna As String = String.Empty
        Public Property Obrigatorio As Boolean

        Friend Shared Function getTodos(ByVal idMapa As Integer) As List(Of Filtro)
            Dim lista As New List(Of Filtro)
            Try
                Dim dt As DataTable = LerTabela("SELECT strNomeColuna, strNomeFiltro, strTipoColuna, bitObrigatorio FROM Tbl_Mapas_Filtros WHERE intIdMapa = @Id ORDER BY intId",
                                             Class_RstGlobais.conexao, New SqlParameter("@Id", idMapa))
                For Each r As DataRow In dt.Rows
                    lista.Add(New Filtro With {.NomeColuna = r("strNomeColuna").ToString, .NomeFiltro = r("strNomeFiltro").ToString,
                                               .TipoColuna = r("strTipoColuna").ToString,
                                               .Obrigatorio = Not IsDBNull(r("bitObrigatorio")) AndAlso CBool(r("bitObrigatorio"))})
                Next
            Catch ex As Exception
            End Try
            Return lista
        End Function

        ''' <summary>
        ''' The map's filters on columns other than dates; date columns are offered by
        ''' getFiltrosDate for the date range.
        ''' </summary>
        Public Shared Function getFiltros(ByVal idMapa As Integer) As List(Of Filtro)
            Return getTodos(idMapa).Where(Function(f) f.TipoColuna <> "DateTime").ToList
        End Function

        ''' <summary>
        ''' The map's date filters: strNomeColuna and strNomeFiltro.
        ''' </summary>
        Public Shared Function getFiltrosDate(ByVal idMapa As Integer) As DataTable
            Dim dt As New DataTable
            dt.Columns.Add("strNomeColuna", GetType(String))
            dt.Columns.Add("strNomeFiltro", GetType(String))
            For Each f As Filtro In getTodos(idMapa).Where(Function(x) x.TipoColuna = "DateTime")
                dt.Rows.Add(f.NomeColuna, f.NomeFiltro)
            Next
            Return dt
        End Function
    End Class

    ''' <summary>
    ''' Columns of a map's data whose value opens a document or article screen.
    ''' </summary>
    Public Class ColunaIdentificadora
        ''' <summary>
        ''' Coluna and Formulário of each identifying column of map idMapa.
        ''' </summary>
        Public Shared Function GetColunasIdentificadorasView(ByVal idMapa As Integer) As DataTable
            Try
                Return LerTabela("SELECT strColuna AS [Coluna], strFormulario AS [Formulário] FROM Tbl_Mapas_ColunasIdentificadoras WHERE intIdMapa = @Id ORDER BY strColuna",
                              Class_RstGlobais.conexao, New SqlParameter("@Id", idMapa))
            Catch ex As Exception
                Dim dt As New DataTable
                dt.Columns.Add("Coluna", GetType(String))
                dt.Columns.Add("Formulário", GetType(String))
                Return dt
            End Try
        End Function
    End Class

    ''' <summary>
    ''' Which user profiles may open a map.
    ''' </summary>
    Public Class Permissao
        ''' <summary>
        ''' Every active profile: Selecionado (may open map idMapa), ID and Perfil (its name).
        ''' </summary>
        Public Shared Function GetView(ByVal idMapa As Integer) As DataTable
            Dim dt As New DataTable
            dt.Columns.Add("Selecionado", GetType(Boolean))
            dt.Columns.Add("ID", GetType(Integer))
            dt.Columns.Add("Perfil", GetType(String))
            Try
                Dim permitidos As New HashSet(Of Integer)
                For Each r As DataRow In LerTabela("SELECT intIdPerfil FROM Tbl_Mapas_Perfis WHERE intIdMapa = @Id", Class_RstGlobais.conexao, New SqlParameter("@Id", idMapa)).Rows
                    permitidos.Add(CInt(r(0)))
                Next
                For Each r As DataRow In LerTabela("SELECT IntT1003Idperfil, StrT1003NomePerfil FROM USR_RST2_T1003Perfis WHERE BitT1003Activo = 1 ORDER BY StrT1003NomePerfil", Class_RstGlobais.conexaolog).Rows
                    Dim id As Integer = CInt(r(0))
                    dt.Rows.Add(permitidos.Contains(id), id, r(1).ToString)
                Next
            Catch ex As Exception
            End Try
            Return dt
        End Function
    End Class

    ''' <summary>
    ''' A user's saved grid layout of a map, with the filter that was applied when it was saved.
    ''' </summary>
    Public Class Vista
        Public Property Familia As String = String.Empty
        Public Property NomeMapa As String = String.Empty
        Public Property NomeVista As String = String.Empty
        Public Property FiltroAplicado As String = String.Empty
        Public Property StreamSettings As String = String.Empty
        Public Property User As String = Class_RstGlobais.GlobalUtilizador
        Public Property Message As String = String.Empty

        ''' <summary>
        ''' Saves the view, replacing the user's view of the same map and name. False, with the
        ''' reason in Message, when it cannot be saved.
        ''' </summary>
        Public Function Grava() As Boolean
            If String.IsNullOrWhiteSpace(NomeVista) Then
                Message = "Nome da vista em falta."
                Return False
            End If
            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Try
                cn.Open()
                Using cmd As New SqlCommand("UPDATE Tbl_Mapas_Vistas SET strFiltroAplicado = @Filtro, strLayout = @Layout, dtmDataAlteracao = GETDATE() " &
                                            "WHERE strFamilia = @Familia AND strNomeMapa = @Mapa AND strNomeVista = @Vista AND strUser = @User", cn)
                    AdicionaParametros(cmd)
                    If cmd.ExecuteNonQuery() > 0 Then Return True
                End Using
                Using cmd As New SqlCommand("INSERT INTO Tbl_Mapas_Vistas (strFamilia, strNomeMapa, strNomeVista, strUser, strFiltroAplicado, strLayout, dtmDataRegisto) " &
                                            "VALUES (@Familia, @Mapa, @Vista, @User, @Filtro, @Layout, GETDATE())", cn)
                    AdicionaParametros(cmd)
                    cmd.ExecuteNonQuery()
                End Using
                Return True
            Catch ex As Exception
                Message = ex.Message
                Return False
            Finally
                cn.Close()
            End Try
        End Function

        Private Sub AdicionaParametros(cmd As SqlCommand)
            cmd.Parameters.Add(Par("@Familia", Familia))
            cmd.Parameters.Add(Par("@Mapa", NomeMapa))
            cmd.Parameters.Add(Par("@Vista", NomeVista))
            cmd.Parameters.Add(Par("@User", User))
            cmd.Parameters.Add(Par("@Filtro", FiltroAplicado))
            cmd.Parameters.Add(Par("@Layout", StreamSettings))
        End Sub

        ''' <summary>
        ''' The current user's views of a map, for picking one to overwrite: col_nome_vista.
        ''' </summary>
        Public Shared Function getViewByMapa(ByVal familia As String, ByVal nomeMapa As String) As DataTable
            Try
                Return LerTabela("SELECT strNomeVista AS col_nome_vista FROM Tbl_Mapas_Vistas WHERE strFamilia = @Familia AND strNomeMapa = @Mapa AND strUser = @User ORDER BY strNomeVista",
                              Class_RstGlobais.conexao, Par("@Familia", familia), Par("@Mapa", nomeMapa), Par("@User", Class_RstGlobais.GlobalUtilizador))
            Catch ex As Exception
                Dim dt As New DataTable
                dt.Columns.Add("col_nome_vista", GetType(String))
                Return dt
            End Try
        End Function

        ''' <summary>
        ''' The user's views, or every user's when mostrarTodos is True.
        ''' </summary>
        Public Shared Function getVistas(ByVal user As String, ByVal mostrarTodos As Boolean) As List(Of Vista)
            Dim lista As New List(Of Vista)
            Try
                Dim dt As DataTable = LerTabela("SELECT strFamilia, strNomeMapa, strNomeVista, strUser, strFiltroAplicado, strLayout FROM Tbl_Mapas_Vistas" &
                                             If(mostrarTodos, "", " WHERE strUser = @User") & " ORDER BY strFamilia, strNomeMapa, strNomeVista",
                                             Class_RstGlobais.conexao, Par("@User", user))
                For Each r As DataRow In dt.Rows
                    lista.Add(New Vista With {.Familia = r("strFamilia").ToString, .NomeMapa = r("strNomeMapa").ToString, .NomeVista = r("strNomeVista").ToString,
                                              .User = r("strUser").ToString, .FiltroAplicado = r("strFiltroAplicado").ToString, .StreamSettings = r("strLayout").ToString})
                Next
            Catch ex As Exception
            End Try
            Return lista
        End Function
    End Class

End Class

' Stands in for the ERP's application object (Eticadata.ERP.EtiAplicacao): the session with its open company,
' fiscal year and section, the table and document collections, and the connection to the company database.
' What is saved through the tables and documents is kept in the company database (db/ERPBDados.sql), read and
' written through the session's connection (GetConnectionBD), where the program's own SQL reads it too.
Imports System.Data
Imports System.Data.SqlClient

Namespace Eticadata.ERP

    Public Class EtiAplicacao

        Public ReadOnly Property Tabelas As EtiTabelas
        Public ReadOnly Property Movimentos As EtiMovimentos
        Public ReadOnly Property ActiveEmpresa As New EmpresaERP
        Public ReadOnly Property ActiveExercicio As New ExercicioERP
        Public ReadOnly Property ActiveSeccao As New SeccaoERP

        Public Sub New()
            Tabelas = New EtiTabelas(Me)
            Movimentos = New EtiMovimentos(Me)
        End Sub

        ''' <summary>
        ''' Opens the session: user and password, the company database, its fiscal year and section, the ERP system
        ''' database and URL as the settings give them. ligacaoSQL is the SQL Server connection string (server and
        ''' login) that GetConnectionBD completes with the company database. Fails for an empty user or company, and
        ''' for a company database that can't be reached.
        ''' </summary>
        Public Function Login(utilizador As String, password As String, bdEmpresa As String, exercicio As String,
                              seccao As String, sistema As String, url As String, Optional ligacaoSQL As String = "") As Boolean
            If String.IsNullOrWhiteSpace(utilizador) OrElse String.IsNullOrWhiteSpace(bdEmpresa) Then Return False
            ActiveEmpresa.Codigo = bdEmpresa
            ActiveEmpresa.LigacaoSQL = ligacaoSQL
            Try
                If Not String.IsNullOrWhiteSpace(exercicio) Then OpenExercicio(exercicio)
                If Not String.IsNullOrWhiteSpace(seccao) Then OpenSeccao(seccao)
            Catch ex As SqlException
                Return False
            End Try
            Return True
        End Function

        ''' <summary>Makes the year the one new documents are created and looked up in; an unknown code is added.</summary>
        Public Sub OpenExercicio(codigo As String)
            If String.IsNullOrWhiteSpace(codigo) Then Throw New ArgumentException("Exercício não indicado.")
            Dim ex As ExercicioERP = Tabelas.Exercicios.Find(codigo)
            If ex.IsNew Then
                ex.Descricao = codigo
                Tabelas.Exercicios.Update(ex)
            End If
            ActiveExercicio.Codigo = ex.Codigo
            ActiveExercicio.Descricao = ex.Descricao
        End Sub

        ''' <summary>Makes the section the default one for new documents; an unknown code is added.</summary>
        Public Sub OpenSeccao(codigo As String)
            If String.IsNullOrWhiteSpace(codigo) Then Throw New ArgumentException("Secção não indicada.")
            Dim sec As SeccaoERP = Tabelas.Seccoes.Find(codigo)
            If sec.IsNew Then
                sec.Descricao = codigo
                Tabelas.Seccoes.Update(sec)
            End If
            ActiveSeccao.Codigo = sec.Codigo
            ActiveSeccao.Descricao = sec.Descricao
        End Sub

    End Class

    Public Class EmpresaERP
        ''' <summary>The company database.</summary>
        Friend Codigo As String = ""
        Friend LigacaoSQL As String = ""

        ''' <summary>An open connection to the company database.</summary>
        Public Function GetConnectionBD() As EtiConnNetBD
            Dim csb As New SqlConnectionStringBuilder(LigacaoSQL)
            csb.InitialCatalog = Codigo
            Return New EtiConnNetBD(csb.ConnectionString)
        End Function
    End Class

    Public Class EtiConnNetBD
        Public ReadOnly Property Connection As SqlConnection

        Friend Sub New(ligacao As String)
            Connection = New SqlConnection(ligacao)
            Connection.Open()
        End Sub

        Public Function GetDataTable(nomeTabela As String, sql As String) As DataTable
            Dim dt As New DataTable(nomeTabela)
            Using da As New SqlDataAdapter(sql, Connection)
                da.Fill(dt)
            End Using
            Return dt
        End Function

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    ''' <summary>Work on the company database through the session's connection: reads, and writes made in one
    ''' transaction that Confirma commits (writes not confirmed are rolled back when it is disposed).</summary>
    Friend Class TrabalhoBD
        Implements IDisposable

        Private ReadOnly Ligacao As EtiConnNetBD
        Private Transacao As SqlTransaction

        Friend Sub New(app As EtiAplicacao, Optional escreve As Boolean = False)
            Ligacao = app.ActiveEmpresa.GetConnectionBD()
            If escreve Then Transacao = Ligacao.Connection.BeginTransaction()
        End Sub

        ''' <summary>The command with its parameters given as name, value, name, value...</summary>
        Private Function Comando(sql As String, pares() As Object) As SqlCommand
            Dim cmd As New SqlCommand(sql, Ligacao.Connection, Transacao)
            For i As Integer = 0 To pares.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(pares(i)), If(pares(i + 1), DBNull.Value))
            Next
            Return cmd
        End Function

        Friend Function Tabela(sql As String, ParamArray pares() As Object) As DataTable
            Dim dt As New DataTable
            Using da As New SqlDataAdapter(Comando(sql, pares))
                da.Fill(dt)
            End Using
            Return dt
        End Function

        Friend Function Valor(sql As String, ParamArray pares() As Object) As Object
            Using cmd As SqlCommand = Comando(sql, pares)
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Friend Function Executa(sql As String, ParamArray pares() As Object) As Integer
            Using cmd As SqlCommand = Comando(sql, pares)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>Adds a row with these column values.</summary>
        Friend Sub Insere(tabela As String, valores As Dictionary(Of String, Object))
            Dim colunas As List(Of String) = valores.Keys.ToList()
            Executa("INSERT INTO [" & tabela & "] (" & String.Join(", ", colunas.Select(Function(c) "[" & c & "]")) & ") VALUES (" &
                    String.Join(", ", colunas.Select(Function(c, i) "@v" & i)) & ")", ComValores(colunas, valores, {}))
        End Sub

        ''' <summary>Sets these column values in the rows that onde (with its parameters) picks.</summary>
        Friend Sub Altera(tabela As String, valores As Dictionary(Of String, Object), onde As String, ParamArray pares() As Object)
            Dim colunas As List(Of String) = valores.Keys.ToList()
            Executa("UPDATE [" & tabela & "] SET " & String.Join(", ", colunas.Select(Function(c, i) "[" & c & "] = @v" & i)) & " WHERE " & onde,
                    ComValores(colunas, valores, pares))
        End Sub

        Private Shared Function ComValores(colunas As List(Of String), valores As Dictionary(Of String, Object), outros() As Object) As Object()
            Dim lista As New List(Of Object)(outros)
            For i As Integer = 0 To colunas.Count - 1
                lista.Add("@v" & i)
                lista.Add(valores(colunas(i)))
            Next
            Return lista.ToArray()
        End Function

        Friend Sub Confirma()
            Transacao.Commit()
            Transacao = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Transacao IsNot Nothing Then Transacao.Rollback()
            Ligacao.Close()
        End Sub
    End Class

    Public Class EtiTabelas
        Public ReadOnly Property Artigos As ArtigosBD
        Public ReadOnly Property Referencias As ReferenciasBD
        Public ReadOnly Property Categorias As CategoriasBD
        Public ReadOnly Property Familias As FamiliasBD
        Public ReadOnly Property TipoFamilias As TipoFamiliasBD
        Public ReadOnly Property Fornecedores As FornecedoresBD
        Public ReadOnly Property Clientes As ClientesBD
        Public ReadOnly Property TaxasIvas As TaxasIvasBD
        Public ReadOnly Property Armazens As ArmazensBD
        Public ReadOnly Property Unidades As UnidadesBD
        Public ReadOnly Property Moedas As New MoedasBD
        Public ReadOnly Property Grelhas As GrelhasBD
        Public ReadOnly Property Exercicios As ExerciciosBD
        Public ReadOnly Property Seccoes As SeccoesBD

        Friend Sub New(app As EtiAplicacao)
            Artigos = New ArtigosBD(app)
            Referencias = New ReferenciasBD(app)
            Categorias = New CategoriasBD(app)
            Familias = New FamiliasBD(app)
            TipoFamilias = New TipoFamiliasBD(app)
            Fornecedores = New FornecedoresBD(app)
            Clientes = New ClientesBD(app)
            TaxasIvas = New TaxasIvasBD(app)
            Armazens = New ArmazensBD(app)
            Unidades = New UnidadesBD(app)
            Grelhas = New GrelhasBD(app)
            Exercicios = New ExerciciosBD(app)
            Seccoes = New SeccoesBD(app)
        End Sub
    End Class

    Public Class EtiMovimentos
        Public ReadOnly Property MovCompras As DocumentosBD(Of MovCompra)
        Public ReadOnly Property MovEncomendasCli As DocumentosBD(Of MovEncomenda)
        Public ReadOnly Property MovEncomendasFor As DocumentosBD(Of MovEncomenda)
        Public ReadOnly Property MovProducoes As DocumentosBD(Of MovProducao)
        Public ReadOnly Property MovStocks As DocumentosBD(Of MovStock)

        Friend Sub New(app As EtiAplicacao)
            ' Entity kind of each collection's documents (2 supplier, 0 customer, -1 none) and its tables.
            MovCompras = New DocumentosBD(Of MovCompra)(app, EnumTpEntidade.teEntidadeCredora, "Mov_Compra")
            MovEncomendasCli = New DocumentosBD(Of MovEncomenda)(app, 0, "Mov_Encomenda")
            MovEncomendasFor = New DocumentosBD(Of MovEncomenda)(app, EnumTpEntidade.teEntidadeCredora, "Mov_Encomenda")
            MovProducoes = New DocumentosBD(Of MovProducao)(app, -1, "Mov_Producao")
            MovStocks = New DocumentosBD(Of MovStock)(app, -1, "Mov_Stock")
        End Sub
    End Class

    ''' <summary>Entity kind given to AlteraEntidade: the callers pass 2 or this for a supplier, 0 for a customer.</summary>
    Public Enum EnumTpEntidade
        teEntidadeCredora = 2
    End Enum

    ''' <summary>How a production component's quantity is worked out.</summary>
    Public Enum CalculoComp
        Sem_Calculo = 1
    End Enum

End Namespace

Namespace Eticadata.ERP.EtiEnums
    ''' <summary>How AlteraArtigo looks the article up: its code, then its barcode.</summary>
    Public Enum TpProcuraArtigo
        Codigo = 0
    End Enum
End Namespace

' Stands in for the ERP's application object (Eticadata.ERP.EtiAplicacao): the session with its open company,
' fiscal year and section, the table and document collections, and the connection to the company database.
' Everything saved through one application object is kept in memory by that object.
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
        ''' login) that GetConnectionBD completes with the company database. Fails for an empty user or company.
        ''' </summary>
        Public Function Login(utilizador As String, password As String, bdEmpresa As String, exercicio As String,
                              seccao As String, sistema As String, url As String, Optional ligacaoSQL As String = "") As Boolean
            If String.IsNullOrWhiteSpace(utilizador) OrElse String.IsNullOrWhiteSpace(bdEmpresa) Then Return False
            ActiveEmpresa.Codigo = bdEmpresa
            ActiveEmpresa.LigacaoSQL = ligacaoSQL
            If Not String.IsNullOrWhiteSpace(exercicio) Then OpenExercicio(exercicio)
            If Not String.IsNullOrWhiteSpace(seccao) Then OpenSeccao(seccao)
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

    Public Class EtiTabelas
        Public ReadOnly Property Artigos As ArtigosBD
        Public ReadOnly Property Referencias As New ReferenciasBD
        Public ReadOnly Property Categorias As New CategoriasBD
        Public ReadOnly Property Familias As FamiliasBD
        Public ReadOnly Property TipoFamilias As New TipoFamiliasBD
        Public ReadOnly Property Fornecedores As New FornecedoresBD
        Public ReadOnly Property Clientes As New ClientesBD
        Public ReadOnly Property TaxasIvas As New TaxasIvasBD
        Public ReadOnly Property Armazens As New ArmazensBD
        Public ReadOnly Property Unidades As New UnidadesBD
        Public ReadOnly Property Moedas As New MoedasBD
        Public ReadOnly Property Grelhas As New GrelhasBD
        Public ReadOnly Property Exercicios As New ExerciciosBD
        Public ReadOnly Property Seccoes As New SeccoesBD

        Friend Sub New(app As EtiAplicacao)
            Artigos = New ArtigosBD(app)
            Familias = New FamiliasBD(TipoFamilias)
        End Sub
    End Class

    Public Class EtiMovimentos
        Public ReadOnly Property MovCompras As DocumentosBD(Of MovCompra)
        Public ReadOnly Property MovEncomendasCli As DocumentosBD(Of MovEncomenda)
        Public ReadOnly Property MovEncomendasFor As DocumentosBD(Of MovEncomenda)
        Public ReadOnly Property MovProducoes As DocumentosBD(Of MovProducao)
        Public ReadOnly Property MovStocks As DocumentosBD(Of MovStock)

        Friend Sub New(app As EtiAplicacao)
            ' Entity kind of each collection's documents: 2 supplier, 0 customer, -1 none.
            MovCompras = New DocumentosBD(Of MovCompra)(app, 2)
            MovEncomendasCli = New DocumentosBD(Of MovEncomenda)(app, 0)
            MovEncomendasFor = New DocumentosBD(Of MovEncomenda)(app, 2)
            MovProducoes = New DocumentosBD(Of MovProducao)(app, -1)
            MovStocks = New DocumentosBD(Of MovStock)(app, -1)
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

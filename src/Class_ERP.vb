' Reads ERP master data (fiscal years, sections, document types, customers, items, warehouses,
' currencies, payment terms, size grids and document states) from SQL Server views into DataTables
' or into object properties. It also writes items and references back through the ERP object model
' held in Class_RstGlobais.myEtiApp. Each read method opens its own connection from
' Class_RstGlobais.conexao, adds rows one at a time and closes the connection in Finally, so
' callers get a table even when the query fails. Constructors that take a code call a private
' getData that loads one row into the instance. When Artigo.gravar is given a Referencia, it hands
' off to AcessosBdEticadata, which writes grid, warehouse and size configuration rows over a
' separate shared connection.
Imports System.Data.SqlClient
Imports BETRACEDLL.Class_RstGlobais
Imports System.Drawing
Imports System.ComponentModel
Imports System.Globalization

''' <summary>
''' Holds no state of its own and only groups the nested types, so callers reach them as
''' Class_ERP.Exercicio, Class_ERP.Artigo and so on.
''' </summary>
Public Class Class_ERP

    ''' <summary>
    ''' Nothing in this class fills Codigo, Inicio or Fim; only the shared getLista reads data.
    ''' </summary>
    Public Class Exercicio
        Public Property Codigo As String = String.Empty
        Public Property Inicio As DateTime
        Public Property Fim As DateTime

        ''' <summary>
        ''' Returns three columns with default names (Column1 to Column3) holding code, start and
        ''' end, with the newest start first because of ORDER BY dtmInicio DESC.
        ''' </summary>
        Public Shared Function getLista() As DataTable
            Dim tabela As New DataTable()
            tabela.Columns.Add()
            tabela.Columns.Add()
            ' Typing the start and end columns as DateTime makes a bound grid sort and filter them
            ' as dates rather than text; a value that cannot convert makes Rows.Add throw, and the
            ' inner Try drops that row.
            tabela.Columns(1).DataType = Type.GetType("System.DateTime")
            tabela.Columns.Add()
            tabela.Columns(2).DataType = Type.GetType("System.DateTime")

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn

                cmd.CommandText = "SELECT strCodigo, dtmInicio, dtmFim FROM View_ERP_Exercicios " &
                                  "ORDER BY dtmInicio DESC"

                myReader = cmd.ExecuteReader

                While myReader.Read
                    Try
                        ' Values are added by position, so the SELECT column order must match the
                        ' columns created above; a row that fails to add is skipped and reading
                        ' goes on with the next one.
                        tabela.Rows.Add(myReader(0), myReader(1), myReader(2))
                    Catch ex As Exception

                    End Try
                End While
                myReader.Close()
            Catch ex As Exception

            Finally
                ' Runs on every path, so the connection is released even when Open or the query
                ' throws; because the outer Catch is empty, a failed query returns whatever rows
                ' were added before the error, often none.
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

            Return tabela

        End Function
    End Class

    ''' <summary>
    ''' Same read pattern as Exercicio, but with two untyped columns: code and description.
    ''' </summary>
    Public Class Seccao
        Public Property Codigo As String = String.Empty
        Public Property Descricao As String = String.Empty

        Public Shared Function getLista() As DataTable
            Dim tabela As New DataTable()
            tabela.Columns.Add()
            tabela.Columns.Add()

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn

                ' There is no ORDER BY, so rows arrive in whatever order the server returns them.
                cmd.CommandText = "SELECT strCodigo, strDescricao FROM View_ERP_Seccoes "

                myReader = cmd.ExecuteReader

                While myReader.Read
                    Try
                        tabela.Rows.Add(myReader(0), myReader(1))
                    Catch ex As Exception

                    End Try
                End While
                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

            Return tabela

        End Function
    End Class

    ''' <summary>
    ''' An instance is built from an abbreviation and loads its description and payment condition;
    ''' the shared getLista methods return code and description pairs filtered by availability
    ''' flags.
    ''' </summary>
    Public Class TipoDocumento
        Public Property Abreviatura As String = String.Empty
        Public Property Descricao As String = String.Empty
        Public Property CondPagamento As String = String.Empty

        ''' <summary>
        ''' Abreviatura must be set before getData because getData uses it as the lookup key; if no
        ''' row matches, Descricao and CondPagamento keep their empty defaults.
        ''' </summary>
        Public Sub New(codigo As String)
            Abreviatura = codigo
            getData()
        End Sub

        ''' <summary>
        ''' Unfiltered list of every document type in the view, in server order.
        ''' </summary>
        Public Shared Function getLista() As DataTable
            Dim tabela As New DataTable()
            tabela.Columns.Add()
            tabela.Columns.Add()

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn

                cmd.CommandText = "SELECT strAbreviatura, strDescricao FROM View_ERP_TiposDocumentos "

                myReader = cmd.ExecuteReader

                While myReader.Read
                    Try
                        tabela.Rows.Add(myReader(0), myReader(1))
                    Catch ex As Exception

                    End Try
                End While
                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

            Return tabela

        End Function

        Public Shared Function getListaVendas() As DataTable
            Dim tabela As New DataTable()
            tabela.Columns.Add()
            tabela.Columns.Add()

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn

                cmd.CommandText = "SELECT strAbreviatura, strDescricao FROM View_ERP_TiposDocumentos WHERE bitDispVendas = @Disponivel "
                cmd.Parameters.Add("@Disponivel", SqlDbType.Bit).Value = True
                myReader = cmd.ExecuteReader

                While myReader.Read
                    Try
                        tabela.Rows.Add(myReader(0), myReader(1))
                    Catch ex As Exception

                    End Try
                End While
                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

            Return tabela

        End Function

        ''' <summary>
        ''' Purchases variant: filters on bitDispCompras.
        ''' </summary>
        Public Shared Function getListaCompras() As DataTable
            Dim tabela As New DataTable()
            tabela.Columns.Add()
            tabela.Columns.Add()

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn

                cmd.CommandText = "SELECT strAbreviatura, strDescricao FROM View_ERP_TiposDocumentos WHERE bitDispCompras = @Disponivel "
                cmd.Parameters.Add("@Disponivel", SqlDbType.Bit).Value = True
                myReader = cmd.ExecuteReader

                While myReader.Read
                    Try
                        tabela.Rows.Add(myReader(0), myReader(1))
                    Catch ex As Exception

                    End Try
                End While
                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

            Return tabela

        End Function

        ''' <summary>
        ''' Stock variant: filters on bitDispStocks.
        ''' </summary>
        Public Shared Function getListaStocks() As DataTable
            Dim tabela As New DataTable()
            tabela.Columns.Add()
            tabela.Columns.Add()

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn

                cmd.CommandText = "SELECT strAbreviatura, strDescricao FROM View_ERP_TiposDocumentos WHERE bitDispStocks = @Disponivel "
                cmd.Parameters.Add("@Disponivel", SqlDbType.Bit).Value = True
                myReader = cmd.ExecuteReader

                While myReader.Read
                    Try
                        tabela.Rows.Add(myReader(0), myReader(1))
                    Catch ex As Exception

                    End Try
                End While
                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

            Return tabela

        End Function

        ''' <summary>
        ''' Settlements variant: filters on bitDispLiquidacoes.
        ''' </summary>
        Public Shared Function getListaLiquidacoes() As DataTable
            Dim tabela As New DataTable()
            tabela.Columns.Add()
            tabela.Columns.Add()

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn

                cmd.CommandText = "SELECT strAbreviatura, strDescricao FROM View_ERP_TiposDocumentos WHERE bitDispLiquidacoes = @Disponivel "
                cmd.Parameters.Add("@Disponivel", SqlDbType.Bit).Value = True
                myReader = cmd.ExecuteReader

                While myReader.Read
                    Try
                        tabela.Rows.Add(myReader(0), myReader(1))
                    Catch ex As Exception

                    End Try
                End While
                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

            Return tabela

        End Function

        ''' <summary>
        ''' Budgets variant: filters on bitDispOrcamentos.
        ''' </summary>
        Public Shared Function getListaOrcamentos() As DataTable
            Dim tabela As New DataTable()
            tabela.Columns.Add()
            tabela.Columns.Add()

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn

                cmd.CommandText = "SELECT strAbreviatura, strDescricao FROM View_ERP_TiposDocumentos WHERE bitDispOrcamentos = @Disponivel "
                cmd.Parameters.Add("@Disponivel", SqlDbType.Bit).Value = True
                myReader = cmd.ExecuteReader

                While myReader.Read
                    Try
                        tabela.Rows.Add(myReader(0), myReader(1))
                    Catch ex As Exception

                    End Try
                End While
                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

            Return tabela

        End Function

        ''' <summary>
        ''' Orders variant: besides bitDispEncomendas, it also filters on the entity type derived
        ''' from the two flags.
        ''' </summary>
        Public Shared Function getListaEncomendas(Optional cliente As Boolean = True, Optional fornecedor As Boolean = False) As DataTable
            Dim tabela As New DataTable()
            tabela.Columns.Add()
            tabela.Columns.Add()

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader
            Dim ent As Int32 = -1

            ' cliente takes precedence. cliente=True gives 0 even if fornecedor is also True;
            ' cliente=False with fornecedor=True gives 1; both False gives -1, which only matches
            ' rows whose intTpEntidade is -1.
            If cliente = True Then
                ent = 0
            ElseIf fornecedor = True Then
                ent = 1
            Else
                ent = -1
            End If

            Try
                cn.Open()
                cmd.Connection = cn

                ' Both conditions must hold: the type must be available for orders and belong to
                ' the chosen entity type.
                cmd.CommandText = "SELECT strAbreviatura, strDescricao FROM View_ERP_TiposDocumentos" &
                                    " WHERE bitDispEncomendas = @Disponivel AND intTpEntidade = @Entidade "
                cmd.Parameters.Add("@Disponivel", SqlDbType.Bit).Value = True
                cmd.Parameters.Add("@Entidade", SqlDbType.Int).Value = ent
                myReader = cmd.ExecuteReader

                While myReader.Read
                    Try
                        tabela.Rows.Add(myReader(0), myReader(1))
                    Catch ex As Exception

                    End Try
                End While
                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

            Return tabela

        End Function

        ''' <summary>
        ''' Loads one document type by abbreviation into the backing fields and is called only from
        ''' the constructor.
        ''' </summary>
        Private Sub getData()
            ' The key is copied first because _Abreviatura is overwritten from the row below.
            Dim auxId As String = _Abreviatura

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader

            Try
                cn.Open()
                cmd.Connection = cn

                cmd.CommandText = "SELECT strAbreviatura, strDescricao, strCodCondPag FROM View_ERP_TiposDocumentos WHERE strAbreviatura = @Codigo "
                cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = auxId
                myReader = cmd.ExecuteReader

                ' The HasRows guard leaves every field untouched when no row matches; if several
                ' rows match, only the first is read.
                If myReader.HasRows Then
                    myReader.Read()
                    ' The abbreviation is replaced by the value stored in the row, not the one
                    ' passed to the constructor.
                    _Abreviatura = myReader("strAbreviatura")
                    _Descricao = myReader("strDescricao")
                    ' A NULL payment condition becomes String.Empty, which matches the property's
                    ' default, so callers only ever see a string.
                    _CondPagamento = If(IsDBNull(myReader("strCodCondPag")), String.Empty, myReader("strCodCondPag"))
                End If

                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' An instance built from a customer code loads name, tax number, inactive flag and payment
    ''' condition; getLista returns the whole customer list.
    ''' </summary>
    Public Class Cliente
        Public Property Codigo As String = String.Empty
        Public Property Nome As String = String.Empty
        Public Property NIF As String = String.Empty
        Public Property Inativo As Boolean = False
        Public Property CondPagamento As String = String.Empty

        ''' <summary>
        ''' The code arrives as a string but is matched against an integer column in getData.
        ''' </summary>
        Public Sub New(codigo As String)
            Me.Codigo = codigo
            getData()
        End Sub

        ''' <summary>
        ''' Returns code, name, tax number and an inactive column typed Boolean, ordered numerically
        ''' by intCodigo, so code 10 comes after 9, not after 1.
        ''' </summary>
        Public Shared Function getLista() As DataTable
            Dim tabela As New DataTable()
            tabela.Columns.Add()
            tabela.Columns.Add()
            tabela.Columns.Add()
            tabela.Columns.Add()
            ' The Boolean type lets a grid show the inactive flag as a check box and filter on it
            ' as true or false.
            tabela.Columns(3).DataType = Type.GetType("System.Boolean")

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn

                cmd.CommandText = "SELECT intCodigo, strNome, strNumContrib, bitInactivo FROM View_ERP_Clientes" &
                                  " ORDER BY intCodigo"

                myReader = cmd.ExecuteReader

                While myReader.Read
                    Try
                        tabela.Rows.Add(myReader(0), myReader(1), myReader(2), myReader(3))
                    Catch ex As Exception

                    End Try
                End While
                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

            Return tabela

        End Function

        ''' <summary>
        ''' Fills the instance from View_ERP_Clientes using Codigo as the integer key.
        ''' </summary>
        Private Sub getData()
            Dim auxId As String = Me.Codigo

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader

            Try
                cn.Open()
                cmd.Connection = cn

                cmd.CommandText = "SELECT intCodigo, strNome, strNumContrib, bitInactivo, strCodCondPag" &
                                    " FROM View_ERP_Clientes " &
                                    "WHERE intCodigo = @Codigo "
                ' CInt turns "0012" into 12; a non-numeric code such as "A1" throws before the
                ' query runs, and the Catch leaves the instance with only the code passed in.
                cmd.Parameters.Add("@Codigo", SqlDbType.Int).Value = CInt(auxId)
                myReader = cmd.ExecuteReader

                ' The result of Read is not checked. With no matching row, the first field access
                ' throws, the Catch swallows it, and Nome, NIF, Inativo and CondPagamento keep
                ' their defaults.
                myReader.Read()
                ' The integer from the row is converted to String, so a code passed in as "0012"
                ' is stored back as "12".
                _Codigo = myReader("intCodigo")
                ' Fields are assigned in order and only NIF and CondPagamento are NULL-checked; a
                ' NULL name or inactive flag throws here and stops the loading of every field
                ' after it.
                _Nome = myReader("strNome")
                _NIF = If(IsDBNull(myReader("strNumContrib")), String.Empty, myReader("strNumContrib"))
                _Inativo = myReader("bitInactivo")
                _CondPagamento = If(IsDBNull(myReader("strCodCondPag")), String.Empty, myReader("strCodCondPag"))

                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' A data holder for a reference. Gravar pushes it into the ERP reference table, and
    ''' Artigo.gravar reads its code, grids and image when it links an item to it.
    ''' </summary>
    Public Class Referencia
        Public Property Codigo() As String = String.Empty
        Public Property Descricao() As String = String.Empty
        Public Property CodigoGrelhaHor() As String = String.Empty
        Public Property CodigoGrelhaVer() As String = String.Empty
        Public Property TipoArtigo() As String = String.Empty
        Public Property Observacoes() As String = String.Empty
        Public Property ImagemNet() As Image = Nothing
        Public Property CodigoCategoria() As String = String.Empty
        Public Property NaoAfetaIntrastat() As Boolean = False
        Public Property RetencaoIRS() As Boolean = False
        Public Property NaoMovStk() As Boolean = False
        Public Property CodigoTaxaIvaCompra() As Integer = 0
        Public Property CodigoTaxaIvaVenda() As Integer = 0
        Public Property AbrevMedCmp() As String = String.Empty
        Public Property AbrevMedVnd() As String = String.Empty
        Public Property AbrevMedStk() As String = String.Empty

        Public Property Familia() As String = String.Empty
        Public Property Iva() As String = String.Empty

        Public Property Separador1() As String = String.Empty
        Public Property Separador2() As String = String.Empty
        Public Property Separador3() As String = String.Empty
        Public Property Separador4() As String = String.Empty

        ''' <summary>
        ''' Set only on failure paths of Gravar; a successful save leaves any earlier text in place.
        ''' </summary>
        Public Property message() As String = String.Empty

        ''' <summary>
        ''' Finds or creates the ERP reference, copies every property onto it, validates it and
        ''' updates it; returns False with the reason in message on any failure.
        ''' </summary>
        Public Function Gravar() As Boolean

            ' When the object from Find reports IsNew, it is replaced by one from GetNew; Codigo
            ' is assigned below in both cases.
            Dim objRefEti As Eticadata.ERP.Referencia = Class_RstGlobais.myEtiApp.Tabelas.Referencias.Find(Me.Codigo)
            If objRefEti.IsNew Then
                objRefEti = Class_RstGlobais.myEtiApp.Tabelas.Referencias.GetNew
            End If

            With objRefEti
                .Codigo = Me.Codigo
                .Descricao = Me.Descricao

                .CodigoGrelhaHor = Me.CodigoGrelhaHor
                .CodigoGrelhaVer = Me.CodigoGrelhaVer
                .TipoArtigo = Me.TipoArtigo

                .CodigoCategoria = Me.CodigoCategoria
                .Observacoes = Me.Observacoes
                ' The Image object is handed over as is; Nothing clears the ERP image.
                .ImagemNet = Me.ImagemNet
                .NaoAfectaIntrastat = Me.NaoAfetaIntrastat
                .RetencaoIRS = Me.RetencaoIRS
                .NaoMovStk = Me.NaoMovStk
                .CodigoTaxaIvaCompra = Me.CodigoTaxaIvaCompra
                .CodigoTaxaIvaVenda = Me.CodigoTaxaIvaVenda
                .AbrevMedCmp = Me.AbrevMedCmp
                .AbrevMedVnd = Me.AbrevMedVnd
                .AbrevMedStk = Me.AbrevMedStk
                .Separador1 = Me.Separador1
                .Separador2 = Me.Separador2
                .Separador3 = Me.Separador3
                .Separador4 = Me.Separador4

                ' Only the family at index 0 is set.
                .Familia(0) = Me.Familia
                ' These two lines overwrite the tax codes assigned from CodigoTaxaIvaCompra and
                ' CodigoTaxaIvaVenda above, so both saved codes come from the Iva string,
                ' converted on assignment.
                .CodigoTaxaIvaCompra = Me.Iva
                .CodigoTaxaIvaVenda = Me.Iva
                ' The tariff code is cleared on every save, including saves of existing
                ' references.
                .CodigoPautal = ""

            End With

            Try
                ' Update runs only after Validate passes; even then, a non-empty EtiErrorCode
                ' after Update means the ERP refused the save.
                If objRefEti.Validate Then
                    Class_RstGlobais.myEtiApp.Tabelas.Referencias.Update(objRefEti)
                    If Not String.IsNullOrEmpty(objRefEti.EtiErrorCode) Then
                        Me.message = "Erro " & objRefEti.EtiErrorDescription & " ao criar a referência " & objRefEti.Codigo & "!"
                        Return False
                    End If
                Else
                    ' The validation failure message carries both the error code and its
                    ' description, while the update failure above carries only the description.
                    Me.message = "Erro" & objRefEti.EtiErrorCode & vbNewLine & objRefEti.EtiErrorDescription
                    Return False
                End If
            Catch exCom As System.Runtime.InteropServices.COMException
                Me.message = "Erro: " & exCom.Message & vbLf & "Fonte:" & exCom.Source & vbLf & "Detalhe:" & exCom.StackTrace
                Return False
            Catch ex As Exception
                Me.message = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
                Return False
            End Try

            Return True

        End Function

    End Class

    ''' <summary>
    ''' An instance built from a code loads sales data from View_ERP_Artigos; gravar creates or
    ''' updates the item in the ERP and can attach it to a Referencia.
    ''' </summary>
    Public Class Artigo
        Public Property Codigo() As String = String.Empty
        Public Property Descricao() As String = String.Empty
        Public Property Familia() As String = String.Empty
        Public Property IvaVenda_Codigo() As String = String.Empty
        Public Property IvaVenda_Taxa() As Decimal = 0
        ''' <summary>
        ''' Backing value for the read-only PrecoVenda; it holds the last price read successfully
        ''' and starts at 0.
        ''' </summary>
        Private _PrecoVenda As Decimal = 0
        Public Property UnidadeVenda() As String = String.Empty
        Public Property Categoria() As String = String.Empty
        Public Property TipoArtigo() As String = String.Empty
        Public Property NaoAfetaIntrastat() As Boolean = False
        Public Property RetencaoIRS() As Boolean = False
        Public Property NaoMovStk() As Boolean = False
        Public Property Inativo() As Boolean = False

        ''' <summary>
        ''' Leaves every property at its default so a new item can be filled in before gravar.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' The Object argument is converted to String on assignment, so 123 becomes "123" before
        ''' getData uses it as the key.
        ''' </summary>
        Public Sub New(codigo As Object)
            Me.Codigo = codigo
            getData()
        End Sub

        ''' <summary>
        ''' Returns code, description and an inactive column typed Boolean, ordered by code as text.
        ''' </summary>
        Public Shared Function getLista() As DataTable
            Dim tabela As New DataTable()
            tabela.Columns.Add()
            tabela.Columns.Add()
            tabela.Columns.Add()
            tabela.Columns(2).DataType = Type.GetType("System.Boolean")

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn

                cmd.CommandText = "SELECT strCodigo, strDescricao, bitInactivo FROM View_ERP_Artigos ORDER BY strCodigo"

                myReader = cmd.ExecuteReader

                While myReader.Read
                    Try
                        tabela.Rows.Add(myReader(0), myReader(1), myReader(2))
                    Catch ex As Exception

                    End Try
                End While
                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

            Return tabela

        End Function

        ''' <summary>
        ''' Loads one item by code into the backing fields and is called only from the code-taking
        ''' constructor.
        ''' </summary>
        Private Sub getData()
            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader

            Try
                cn.Open()
                cmd.Connection = cn

                cmd.CommandText = "SELECT strCodigo, strDescricao, bitInactivo," &
                    " intCodTaxaIvaVenda, fltTaxaIvaVenda, strAbrevMedVnd," &
                    " strTpArtigo, strCodCategoria," &
                    " bitNaoMovStk, bitRetencaoIRS, bitAfectaIntrastat" &
                    " FROM View_ERP_Artigos " &
                    "WHERE strCodigo = @Codigo"
                ' The current _Codigo is the key; it is replaced from the row below.
                cmd.Parameters.Add("@Codigo", SqlDbType.NVarChar).Value = _Codigo
                myReader = cmd.ExecuteReader

                ' The result of Read is not checked. With no matching row, the first field access
                ' throws and is swallowed, leaving every field except Codigo at its default.
                myReader.Read()
                _Codigo = myReader("strCodigo")
                ' Description, VAT and item type are NULL-guarded; unit, category and the bit
                ' fields are not, so a NULL in one of them throws and stops the loading of every
                ' field after it.
                If Not IsDBNull(myReader("strDescricao")) Then _Descricao = myReader("strDescricao")
                If Not IsDBNull(myReader("intCodTaxaIvaVenda")) Then
                    ' The integer tax code is stored as text (for example 23 becomes "23"); the
                    ' rate is read only when a code exists, and it is converted to Decimal.
                    _IvaVenda_Codigo = myReader("intCodTaxaIvaVenda")
                    _IvaVenda_Taxa = myReader("fltTaxaIvaVenda")
                End If
                _UnidadeVenda = myReader("strAbrevMedVnd")
                If Not IsDBNull(myReader("strTpArtigo")) Then _TipoArtigo = myReader("strTpArtigo")
                _Categoria = myReader("strCodCategoria")
                _NaoMovStk = myReader("bitNaoMovStk")
                _RetencaoIRS = myReader("bitRetencaoIRS")
                ' The database flag is inverted: bitAfectaIntrastat = 1 gives NaoAfetaIntrastat =
                ' False.
                _NaoAfetaIntrastat = Not myReader("bitAfectaIntrastat")
                _Inativo = myReader("bitInactivo")

                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' Each read asks the ERP object model for the item again and takes its price at index 1;
        ''' if that throws, the last cached value is returned, 0 on a fresh instance.
        ''' </summary>
        Public ReadOnly Property PrecoVenda As Decimal
            Get
                Dim obj As Eticadata.ERP.Artigo = Class_RstGlobais.myEtiApp.Tabelas.Artigos.Find(_Codigo)
                Try
                    _PrecoVenda = obj.Preco(1)
                Catch ex As Exception

                Finally
                    obj = Nothing
                End Try
                Return _PrecoVenda
            End Get
        End Property

        ''' <summary>
        ''' Maps the category, finds or creates the ERP item, copies the fields, validates and
        ''' updates it, reports failures in message boxes and, on success with a referencia, writes
        ''' the grid links. codigo_h and codigo_v are the horizontal and vertical grid values, and
        ''' descricao_h and descricao_v are passed on for the size rows.
        ''' </summary>
        Public Function gravar(Optional referencia As Referencia = Nothing, Optional codigo_h As String = "", Optional descricao_h As String = "", Optional codigo_v As String = "", Optional descricao_v As String = "") As Boolean

            ' Starts as True so that only an explicit failure path returns False.
            gravar = True

            ' Accepts either a category code or a description. With a row ("10","Shirts"),
            ' Categoria "Shirts" becomes "10"; a value that no row's column 1 matches is used
            ' unchanged as the code.
            Dim dvCategorias As DataView = Class_RstGlobais.myEtiApp.Tabelas.Categorias.GetLstCategorias()
            Dim auxGrupo As String = Me.Categoria
            For i As Integer = 0 To dvCategorias.Count - 1
                If dvCategorias.Table.Rows(i)(1).ToString() = Me.Categoria Then
                    auxGrupo = dvCategorias.Table.Rows(i)(0).ToString()
                    Exit For
                End If
            Next

            ' Codigo is assigned only on a new object; an existing item keeps the code it was
            ' found with.
            Dim objEti As Eticadata.ERP.Artigo = Class_RstGlobais.myEtiApp.Tabelas.Artigos.find(_Codigo)
            If objEti.IsNew Then
                objEti = Class_RstGlobais.myEtiApp.Tabelas.Artigos.getNew()
                objEti.Codigo = _Codigo
            End If

            With objEti
                'atribuicao do codigo interno auto
                .CodigoInterno = DirectCast(Class_RstGlobais.myEtiApp.Tabelas.Artigos, Eticadata.ERP.ArtigosBD).DaCodigoInterno()

                ' The description is written only while the item has no stock movements; after
                ' that, the stored description is kept.
                If Not DirectCast(Class_RstGlobais.myEtiApp.Tabelas.Artigos, Eticadata.ERP.ArtigosBD).ArtigoComMovimento(.Codigo) Then
                    .Descricao = _Descricao
                End If

                .CodigoCategoria = auxGrupo
                ' A single VAT code is used for purchase, sale and second sale tax, and a single
                ' unit for purchase, sale and stock.
                .CodigoTaxaIvaCompra = Me.IvaVenda_Codigo
                .CodigoTaxaIvaVenda = Me.IvaVenda_Codigo
                .CodigoTaxaIvaVenda2 = Me.IvaVenda_Codigo
                .AbrevMedCmp = Me.UnidadeVenda
                .AbrevMedVnd = Me.UnidadeVenda
                .AbrevMedStk = Me.UnidadeVenda
                ' Always set to True, whatever NaoAfetaIntrastat holds.
                .NaoAfectaIntrastat = True

                .Familia(0) = Familia

                ' The image is copied only when a referencia is given; otherwise the item's stored
                ' image is left as is.
                If referencia IsNot Nothing Then
                    .ImagemNet = referencia.ImagemNet
                End If

            End With

            Try
                ' Same validate-then-update check as Referencia.Gravar, but failures are shown in
                ' message boxes; the bracketed numbers tell the update, validation and exception
                ' paths apart.
                If objEti.Validate() Then
                    Class_RstGlobais.myEtiApp.Tabelas.Artigos.Update(objEti)
                    If String.IsNullOrEmpty(objEti.EtiErrorCode) Then
                        gravar = True
                    Else
                        gravar = False
                        MsgBox("[1] Erro ao criar artigo no eticadata: " & objEti.EtiErrorDescription & vbNewLine & objEti.EtiWarningDescription, MsgBoxStyle.Critical)
                    End If
                Else
                    MsgBox("[2] Erro ao criar artigo no eticadata: " & objEti.EtiErrorDescription & vbNewLine & objEti.EtiWarningDescription, MsgBoxStyle.Critical)
                    gravar = False
                End If
            Catch ex As Exception
                MsgBox("[3] Erro ao criar artigo no eticadata: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical)
                gravar = False
            End Try

            ' Grid links are written only after the ERP save succeeded; if they fail, the result
            ' becomes False, although Update has already run for the item.
            If gravar AndAlso referencia IsNot Nothing Then
                gravar = AcessosBdEticadata.InserirArtigoReferencia(objEti.Codigo, referencia.Codigo, referencia.CodigoGrelhaHor, codigo_h, referencia.CodigoGrelhaVer, codigo_v, descricao_h, descricao_v)
            End If

            objEti = Nothing

        End Function

        ''' <summary>
        ''' A container for shared helpers only. Each helper opens the shared connection at its
        ''' start and closes it in Finally, so calls must not overlap, since Open on an already open
        ''' connection throws.
        ''' </summary>
        Private Structure AcessosBdEticadata
            ''' <summary>
            ''' Created once, when the structure's shared members are first used, from the shared
            ''' server, catalog and credential values rather than from Class_RstGlobais.conexao.
            ''' </summary>
            Private Shared cn_eti As New SqlConnection("Data Source=" & Server & "; Initial Catalog=" & BDados & "; user=" & usersql & "; password=" & Pass)

            ''' <summary>
            ''' Cria um novo artigo com referencia para as grelhas verticais e horizontais
            ''' </summary>
            ''' <param name="artigo">codigo do artigo no eticadata</param>
            ''' <param name="referencia">codigo da referencia do artigo/cor</param>
            ''' <param name="grelha_h">codigo da grelha horizontal</param>
            ''' <param name="grelha_h_valor">valor unico da grelha horizontal para o artigo</param>
            ''' <param name="grelha_v">codigo da grelha vertical</param>
            ''' <param name="grelha_v_valor">valor unico da grelha vertical para o artigo</param>
            Friend Shared Function InserirArtigoReferencia(artigo As String, referencia As String, grelha_h As String, grelha_h_valor As String, grelha_v As String, grelha_v_valor As String, descricao_h As String, descricao_v As String) As Boolean
                Dim cmd As New SqlCommand
                ' Empty means success. The same variable is passed ByRef to every helper, and any
                ' text left in it makes the function return False.
                Dim erro As String = String.Empty

                Try
                    cn_eti.Open()
                    cmd.Connection = cn_eti
                    ' The existence check covers item, reference, horizontal grid and horizontal
                    ' value only, so a second call that differs only in its vertical values
                    ' inserts nothing.
                    cmd.CommandText = "IF NOT EXISTS (SELECT * FROM Tbl_Gce_ArtigosReferencias WHERE strCodArtigo = @Artigo" &
                                      " AND strCodReferencia = @Referencia AND strCodGrelhaHor = @GrelhaHor AND strCodGrelhaHorLin = @GrelhaHor_Val) " &
                                      vbNewLine & "BEGIN" &
                                      "    INSERT INTO Tbl_Gce_ArtigosReferencias" &
                                      "    (strCodArtigo, strCodReferencia, strCodGrelhaHor, strCodGrelhaHorLin, strCodGrelhaVer, strCodGrelhaVerLin)" &
                                      "    VALUES(@Artigo, @Referencia, @GrelhaHor, @GrelhaHor_Val, @GrelhaVer, @GrelhaVer_Val)" &
                                      vbNewLine & "END"

                    ' The second argument of AddWithValue becomes the parameter's initial value
                    ' and is replaced at once by the .Value assignment, so the parameter ends up
                    ' holding the string.
                    cmd.Parameters.AddWithValue("@Artigo", SqlDbType.NVarChar).Value = artigo
                    cmd.Parameters.AddWithValue("@Referencia", SqlDbType.NVarChar).Value = referencia
                    cmd.Parameters.AddWithValue("@GrelhaHor", SqlDbType.NVarChar).Value = grelha_h
                    cmd.Parameters.AddWithValue("@GrelhaHor_Val", SqlDbType.NVarChar).Value = grelha_h_valor
                    cmd.Parameters.AddWithValue("@GrelhaVer", SqlDbType.NVarChar).Value = grelha_v
                    cmd.Parameters.AddWithValue("@GrelhaVer_Val", SqlDbType.NVarChar).Value = grelha_v_valor

                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    erro = "ERRO: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
                    MsgBox(erro, MsgBoxStyle.Critical, "Be-Trace")
                Finally
                    ' The connection must be closed here because every helper called below opens
                    ' the same shared connection again.
                    cn_eti.Close()
                End Try

                If Not String.IsNullOrWhiteSpace(erro) Then
                    Return False
                End If

                Try

                    'inserir o artigo nos armazens
                    Dim tbArm = Class_RstGlobais.myEtiApp.Tabelas.Armazens.lstArmazens()
                    ' Each row's first column is taken as a warehouse code; the first failure
                    ' throws and skips the remaining warehouses, while rows already inserted stay,
                    ' because no transaction spans these calls.
                    For i As Integer = 0 To tbArm.Rows.Count - 1
                        If InserirArtigoArmazem(artigo, tbArm.Rows(i)(0), erro) = False Then Throw New Exception(erro)
                    Next

                    'inserir referencias
                    If InserirArtigoReferenciaConfig(referencia, grelha_h, grelha_h_valor, grelha_v, grelha_v_valor, erro) = False Then Throw New Exception(erro)

                    'todos os tamanhos ficam assim activos
                    For intCodigo As Integer = 0 To 59
                        ' Creates 60 configuration entries, codes 0 to 59, each with the Integer 1
                        ' converted to the string "1"; existing entries are left unchanged.
                        If InserirReferenciaConfig(referencia, intCodigo, 1, erro) = False Then Throw New Exception(erro)
                    Next

                    'inserir os tamanhos
                    Dim tam_existe As Boolean = False
                    ' Size rows are delegated to Obj_Pecas; tam_existe starts False, and
                    ' IntereTamanhos runs only when it is still False after VerificaTamanhoExiste.
                    Dim CN_Pecas As New Obj_Pecas

                    CN_Pecas.VerificaTamanhoExiste(artigo, descricao_h, referencia, tam_existe)

                    If tam_existe = False Then
                        CN_Pecas.IntereTamanhos(referencia, artigo, descricao_v, descricao_h, String.Empty, referencia, erro)
                        ' IntereTamanhos reports failure only through erro, so the text is checked
                        ' and turned into an exception to share the Catch below.
                        If Not String.IsNullOrWhiteSpace(erro) Then
                            Throw New Exception(erro)
                        End If
                    End If
                Catch ex As Exception
                    ' Only erro is shown here. An exception that did not set erro leaves it empty,
                    ' so the check below then returns True.
                    MsgBox(erro, MsgBoxStyle.Critical, "Be-Trace")
                End Try

                If Not String.IsNullOrWhiteSpace(erro) Then
                    Return False
                End If

                Return True
            End Function

            ''' <summary>
            ''' insere o artigo no armazem
            ''' </summary>
            ''' <param name="artigo">codigo do artigo</param>
            ''' <param name="armazem">codigo do armazem</param>
            Private Shared Function InserirArtigoArmazem(artigo As String, armazem As String, ByRef erro As String) As Boolean
                ' Adds the item to one warehouse with zero minimum, maximum and reorder stock, and
                ' only when that item and warehouse pair does not already exist.
                Dim cmd As New SqlCommand

                Try
                    cn_eti.Open()
                    cmd.Connection = cn_eti
                    cmd.CommandText = "IF NOT EXISTS(SELECT * FROM Tbl_Gce_ArtigosArmParamStk WHERE strCodArtigo = @Artigo AND strCodArmazem = @Armazem) " &
                                      vbNewLine & "BEGIN " &
                                      vbNewLine & "   INSERT INTO Tbl_Gce_ArtigosArmParamStk" &
                                      "    (strCodArtigo, strCodArmazem, fltStkMinimo, fltStkMaximo, fltStkReposicao)" &
                                      "    VALUES(@Artigo, @Armazem, 0, 0, 0)" &
                                      vbNewLine & "END"


                    cmd.Parameters.AddWithValue("@Artigo", SqlDbType.NVarChar).Value = artigo
                    cmd.Parameters.AddWithValue("@Armazem", SqlDbType.NVarChar).Value = armazem

                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    erro = "ERRO: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
                    MsgBox(erro, MsgBoxStyle.Critical, "Be-Trace")
                Finally
                    cn_eti.Close()
                End Try

                ' erro is ByRef, so text already present on entry also makes this return False.
                If Not String.IsNullOrWhiteSpace(erro) Then
                    Return False
                End If


                Return True
            End Function

            ''' <summary>
            ''' Inserts a reference configuration row with strValor 'True'. Unlike the other
            ''' helpers, it has no existence check before the insert.
            ''' </summary>
            Private Shared Function InserirArtigoReferenciaConfig(referencia As String, grelha_h As String, grelha_h_valor As String, grelha_v As String, grelha_v_valor As String, ByRef erro As String) As Boolean
                Dim cmd As New SqlCommand

                Try
                    cn_eti.Open()
                    cmd.Connection = cn_eti
                    cmd.CommandText = "INSERT INTO Tbl_Gce_ArtigosReferenciasConfiguracao" &
                                      "(strCodReferencia, strCodGrelhaHor, strCodGrelhaHorLin, strCodGrelhaVer, strCodGrelhaVerLin, strValor)" &
                                      " VALUES(@Referencia, @GrelhaHor, @GrelhaHor_Val, @GrelhaVer, @GrelhaVer_Val, 'True')"
                    cmd.Parameters.AddWithValue("@Referencia", SqlDbType.NVarChar).Value = referencia
                    cmd.Parameters.AddWithValue("@GrelhaHor", SqlDbType.NVarChar).Value = grelha_h
                    cmd.Parameters.AddWithValue("@GrelhaHor_Val", SqlDbType.NVarChar).Value = grelha_h_valor
                    cmd.Parameters.AddWithValue("@GrelhaVer", SqlDbType.NVarChar).Value = grelha_v
                    cmd.Parameters.AddWithValue("@GrelhaVer_Val", SqlDbType.NVarChar).Value = grelha_v_valor

                    cmd.ExecuteNonQuery()
                Catch sqlEx As SqlException
                    ' 2627 is SQL Server's primary or unique key violation; any SqlException,
                    ' duplicate or not, leaves erro empty, so the function returns True, and a
                    ' repeat call for an existing row counts as success.
                    If sqlEx.Number = 2627 Then

                    End If
                Catch ex As Exception
                    erro = "ERRO: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
                    MsgBox(erro, MsgBoxStyle.Critical, "Be-Trace")
                Finally
                    cn_eti.Close()
                End Try

                If Not String.IsNullOrWhiteSpace(erro) Then
                    Return False
                End If

                Return True
            End Function

            ''' <summary>
            ''' Adds one configuration value for a reference and code only when that pair is absent;
            ''' valor is sent as text.
            ''' </summary>
            Private Shared Function InserirReferenciaConfig(referencia As String, codigo As Integer, valor As String, ByRef erro As String) As Boolean
                Dim cmd As New SqlCommand

                Try
                    cn_eti.Open()
                    cmd.Connection = cn_eti
                    cmd.CommandText = "IF NOT EXISTS(SELECT * FROM Tbl_Gce_ReferenciasConfiguracao WHERE strCodReferencia = @Referencia AND intCodigo = @Codigo)" &
                                      vbNewLine & "BEGIN" &
                                      vbNewLine & "   INSERT INTO Tbl_Gce_ReferenciasConfiguracao" &
                                      "    (strCodReferencia, intCodigo, strValor)" &
                                      "    VALUES(@Referencia, @Codigo, @Valor)" &
                                      vbNewLine & "END"
                    cmd.Parameters.AddWithValue("@Referencia", SqlDbType.NVarChar).Value = referencia
                    cmd.Parameters.AddWithValue("@Codigo", SqlDbType.Int).Value = codigo
                    cmd.Parameters.AddWithValue("@Valor", SqlDbType.NVarChar).Value = valor

                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    erro = "ERRO: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
                    MsgBox(erro, MsgBoxStyle.Critical, "Be-Trace")
                Finally
                    cn_eti.Close()
                End Try

                If Not String.IsNullOrWhiteSpace(erro) Then
                    Return False
                End If

                Return True
            End Function

        End Structure


    End Class

    ''' <summary>
    ''' Warehouse list of code and name, ordered by code.
    ''' </summary>
    Public Class Armazem
        Public Property Codigo() As String = String.Empty
        Public Property Nome() As String = String.Empty

        Public Shared Function getLista() As DataTable
            Dim tabela As New DataTable()
            tabela.Columns.Add()
            tabela.Columns.Add()

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn

                ' Reads from a view with a USR_RST3 prefix, not the View_ERP naming used by the
                ' other lists.
                cmd.CommandText = "SELECT strCodigo, strDescricao FROM USR_RST3_VIEW_ERP_Armazens" &
                                  " ORDER BY strCodigo"

                myReader = cmd.ExecuteReader

                While myReader.Read
                    Try
                        tabela.Rows.Add(myReader(0), myReader(1))
                    Catch ex As Exception

                    End Try
                End While
                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

            Return tabela

        End Function
    End Class

    ''' <summary>
    ''' getLista returns only abbreviation and name; nothing in this class fills Cambio.
    ''' </summary>
    Public Class Moeda
        Public Property Codigo() As String = String.Empty
        Public Property Nome() As String = String.Empty
        Public Property Cambio() As Decimal = 0

        Public Shared Function getLista() As DataTable
            Dim tabela As New DataTable()
            tabela.Columns.Add()
            tabela.Columns.Add()

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn

                ' The abbreviation serves as the code column and is also the sort key.
                cmd.CommandText = "SELECT strAbreviatura, strNome FROM View_ERP_Moedas ORDER BY strAbreviatura"

                myReader = cmd.ExecuteReader

                While myReader.Read
                    Try
                        tabela.Rows.Add(myReader(0), myReader(1))
                    Catch ex As Exception

                    End Try
                End While
                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

            Return tabela

        End Function

    End Class

    ''' <summary>
    ''' Payment condition list of code and description, ordered by code; the codes match the
    ''' CondPagamento values loaded by Cliente and TipoDocumento.
    ''' </summary>
    Public Class CondicaoPagamento
        Public Property Codigo() As String = String.Empty
        Public Property Nome() As String = String.Empty

        Public Shared Function getLista() As DataTable
            Dim tabela As New DataTable()
            tabela.Columns.Add()
            tabela.Columns.Add()

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn

                cmd.CommandText = "SELECT strCodigo, strDescricao FROM View_ERP_CondicoesPagamento" &
                                  " ORDER BY strCodigo"

                myReader = cmd.ExecuteReader

                While myReader.Read
                    Try
                        tabela.Rows.Add(myReader(0), myReader(1))
                    Catch ex As Exception

                    End Try
                End While
                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

            Return tabela

        End Function
    End Class

    ''' <summary>
    ''' Looks up size grid codes and their descriptions in View_Grelha_Tamanho.
    ''' </summary>
    Public Class Grelha

        ''' <summary>
        ''' Returns a code-to-description map for one grid; failures return whatever entries were
        ''' added before the error.
        ''' </summary>
        Public Shared Function GetCodigosGrelha(grelha As String) As Dictionary(Of String, String)
            GetCodigosGrelha = New Dictionary(Of String, String)

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim myReader As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn

                cmd.CommandText = "SELECT strCodigo, strDescricao FROM View_Grelha_Tamanho WHERE strCodGrelha = @Grelha"

                cmd.Parameters.Add("@Grelha", SqlDbType.NVarChar).Value = grelha

                myReader = cmd.ExecuteReader

                While myReader.Read
                    Try
                        ' Add throws on a duplicate code or a NULL value, and that row is skipped,
                        ' so the first description read for a code wins.
                        GetCodigosGrelha.Add(myReader("strCodigo"), myReader("strDescricao"))
                    Catch ex As Exception

                    End Try
                End While
                myReader.Close()
            Catch ex As Exception

            Finally
                cn.Close()
                myReader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try
        End Function

        ''' <summary>
        ''' Has no Catch: connection and query errors reach the caller, while Finally still closes
        ''' the connection.
        ''' </summary>
        Public Shared Function GetDescricao(grelha As String, codigo As String) As String
            GetDescricao = String.Empty

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Try
                cn.Open()
                cmd.Connection = cn

                cmd.CommandText = "SELECT strDescricao FROM View_Grelha_Tamanho WHERE strCodGrelha = @Grelha AND strCodigo = @Codigo"

                cmd.Parameters.Add("@Grelha", SqlDbType.NVarChar).Value = grelha
                cmd.Parameters.Add("@Codigo", SqlDbType.NVarChar).Value = codigo

                ' ExecuteScalar gives Nothing when no row matches, so the result is Nothing rather
                ' than String.Empty; a NULL description throws on conversion to String.
                GetDescricao = cmd.ExecuteScalar

            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try

        End Function

    End Class

    ''' <summary>
    ''' Returns the document states as a table whose column names are taken from the view.
    ''' </summary>
    Public Class Estado
        Public Shared Function GetView() As DataTable
            Dim dt As New DataTable
            Dim strsql As String

            ' The accented names become the DataTable column names, so callers must use exactly
            ' these names to index the columns.
            strsql = "SELECT Código, Descrição, Inativo " &
                    "FROM View_ERP_EstadosDocumento"

            Try
                Dim da As SqlDataAdapter
                ' The adapter opens and closes the connection itself, so no explicit Open or Close
                ' is needed.
                da = New SqlDataAdapter(strsql, conexao)
                ' Set before Fill so that sorting and comparisons inside the table do not depend
                ' on the machine's culture.
                dt.Locale = CultureInfo.InvariantCulture
                da.Fill(dt)
            Catch ex As SqlException
                ' Only SqlException is caught and shown; the table is then returned empty or
                ' partly filled, and other exceptions reach the caller.
                MsgBox(ex.Message)
            End Try
            Return dt
        End Function
    End Class

End Class

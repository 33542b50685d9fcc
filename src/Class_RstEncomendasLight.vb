' Reads and writes rows of Tbl_EncomendasLight, where each order is identified by the combination
' of Exercicio, Seccao, TipoDoc and Numero. An instance holds one order's fields. Grava inserts it
' only after IsNew confirms the key is unused, and GetNewNumber supplies the next Numero for a
' TipoDoc, Seccao and Exercicio. Shared wrappers build a throwaway instance holding only the key
' and call a private method of the same name. That method stamps a stage with Date.Now and
' Class_RstGlobais.GlobalUtilizador, or sets the PDF name or the annulled flag, and the wrapper
' returns the instance. gvDS lists orders that are neither concluded nor annulled, and
' getEncomenda reloads one order from the focused row of FormEncomendasClienteLight.gvEncomendas.
' Each database call uses its own new connection from Class_RstGlobais.conexao and shows query
' errors in a message box.
Imports System.Data.SqlClient
Imports BETRACEDLL
Public Class Class_RstEncomendasLight

    ''' <summary>
    ''' _Id mirrors the intId column that gvDS and getEncomenda sort by; no method here reads it
    ''' from or writes it to the database.
    ''' </summary>
    Private _Id As Integer = 0
    Private _Seccao As String = String.Empty
    Private _Exercicio As String = String.Empty
    Private _TipoDoc As String = String.Empty
    Private _Numero As Integer = 0
    Private _Cliente_Codigo As String = String.Empty
    Private _Cliente_Nome As String = String.Empty
    Private _NumeroExterno As String = String.Empty
    ''' <summary>
    ''' Date fields left unset hold Date.MinValue, the same value getEncomenda stores when the
    ''' matching column is NULL. Comparing with Date.MinValue therefore tells whether a stage has
    ''' been recorded.
    ''' </summary>
    Private _Data_Registo As Date
    Private _Data_Inicio As Date
    Private _Data_Conclusao As Date
    Private _Data_Prevista_Entrega As Date
    Private _Data_Entrega As Date
    Private _Data_Armazem As Date
    ''' <summary>
    ''' Names of the users who recorded each stage, filled only by getEncomenda; they are empty when
    ''' the column is NULL.
    ''' </summary>
    Private _UserInicioProd As String = String.Empty
    Private _UserConcluido As String = String.Empty
    Private _UserArmazem As String = String.Empty
    Private _UserEntregue As String = String.Empty
    ''' <summary>
    ''' Assigning Nothing to a Decimal gives 0, so an order whose discount is never set is written
    ''' by Insert as 0 rather than NULL.
    ''' </summary>
    Private _Desconto As Decimal = Nothing
    Private _Condicao_Pagamento As String = String.Empty
    Private _Moeda_Codigo As String = String.Empty
    Private _Observacao As String = String.Empty
    ''' <summary>
    ''' _NomePDF is written to the database only by updatePath; Insert does not include strNomePDF,
    ''' and getEncomenda does not read it back.
    ''' </summary>
    Private _NomePDF As String = String.Empty

    Public Property Id As Integer
        Get
            Return _Id
        End Get
        Set(ByVal value As Integer)
            _Id = value
        End Set
    End Property
    Public Property Seccao As String
        Get
            Return _Seccao
        End Get
        Set(ByVal value As String)
            _Seccao = value
        End Set
    End Property
    Public Property Exercicio As String
        Get
            Return _Exercicio
        End Get
        Set(ByVal value As String)
            _Exercicio = value
        End Set
    End Property
    Public Property TipoDoc As String
        Get
            Return _TipoDoc
        End Get
        Set(ByVal value As String)
            _TipoDoc = value
        End Set
    End Property
    ''' <summary>
    ''' Numero, together with Exercicio, Seccao and TipoDoc, forms the key that every query in this
    ''' class filters on.
    ''' </summary>
    Public Property Numero As Integer
        Get
            Return _Numero
        End Get
        Set(ByVal value As Integer)
            _Numero = value
        End Set
    End Property
    Public Property UserInicioProd As String
        Get
            Return _UserInicioProd
        End Get
        Set(ByVal value As String)
            _UserInicioProd = value
        End Set
    End Property
    Public Property UserConcluido As String
        Get
            Return _UserConcluido
        End Get
        Set(ByVal value As String)
            _UserConcluido = value
        End Set
    End Property
    Public Property UserArmazem As String
        Get
            Return _UserArmazem
        End Get
        Set(ByVal value As String)
            _UserArmazem = value
        End Set
    End Property
    Public Property UserEntregue As String
        Get
            Return _UserEntregue
        End Get
        Set(ByVal value As String)
            _UserEntregue = value
        End Set
    End Property
    ''' <summary>
    ''' Insert writes only Data_Registo and Data_Prevista_Entrega. The other dates are set in the
    ''' database by the Update methods and reach this object only through getEncomenda.
    ''' </summary>
    Public Property Data_Registo As Date
        Get
            Return _Data_Registo
        End Get
        Set(ByVal value As Date)
            _Data_Registo = value
        End Set
    End Property
    Public Property Data_Inicio As Date
        Get
            Return _Data_Inicio
        End Get
        Set(ByVal value As Date)
            _Data_Inicio = value
        End Set
    End Property
    Public Property Data_Conclusao As Date
        Get
            Return _Data_Conclusao
        End Get
        Set(ByVal value As Date)
            _Data_Conclusao = value
        End Set
    End Property
    Public Property Data_Armazem As Date
        Get
            Return _Data_Armazem
        End Get
        Set(ByVal value As Date)
            _Data_Armazem = value
        End Set
    End Property
    Public Property Data_Prevista_Entrega As Date
        Get
            Return _Data_Prevista_Entrega
        End Get
        Set(ByVal value As Date)
            _Data_Prevista_Entrega = value
        End Set
    End Property
    Public Property Data_Entrega As Date
        Get
            Return _Data_Entrega
        End Get
        Set(ByVal value As Date)
            _Data_Entrega = value
        End Set
    End Property
    Public Property Cliente_Codigo As String
        Get
            Return _Cliente_Codigo
        End Get
        Set(ByVal value As String)
            _Cliente_Codigo = value
        End Set
    End Property
    Public Property Cliente_Nome As String
        Get
            Return _Cliente_Nome
        End Get
        Set(ByVal value As String)
            _Cliente_Nome = value
        End Set
    End Property
    Public Property NumeroExterno As String
        Get
            Return _NumeroExterno
        End Get
        Set(ByVal value As String)
            _NumeroExterno = value
        End Set
    End Property
    Public Property Desconto As Decimal
        Get
            Return _Desconto
        End Get
        Set(ByVal value As Decimal)
            _Desconto = value
        End Set
    End Property

    Public Property Condicao_Pagamento As String
        Get
            Return _Condicao_Pagamento
        End Get
        Set(ByVal value As String)
            _Condicao_Pagamento = value
        End Set
    End Property
    Public Property Moeda_Codigo As String
        Get
            Return _Moeda_Codigo
        End Get
        Set(ByVal value As String)
            _Moeda_Codigo = value
        End Set
    End Property
    Public Property Observacao As String
        Get
            Return _Observacao
        End Get
        Set(ByVal value As String)
            _Observacao = value
        End Set
    End Property
    Public Property NomePDF As String
        Get
            Return _NomePDF
        End Get
        Set(ByVal value As String)
            _NomePDF = value
        End Set
    End Property

    ''' <summary>
    ''' Only new orders are written: if a row with the same key already exists, nothing is sent and
    ''' False is returned. Set Numero first, for example from GetNewNumber, so the key is free.
    ''' </summary>
    Public Function Grava(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
        Dim rr As Boolean = False
        'esta novo
        If Me.IsNew() Then
            'insert
            rr = Me.Insert()
        End If
        Return rr
    End Function

    ''' <summary>
    ''' Returns True when no row has this Exercicio, Seccao, TipoDoc and Numero, matching the per
    ''' Seccao numbering of GetNewNumber. If the query fails, the error is shown and the order is
    ''' treated as existing.
    ''' </summary>
    Private Function IsNew(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
        Dim rr As Boolean = False

        ' The connection is opened before the Try, so a failure to connect reaches the caller as
        ' an exception instead of the message box.
        Dim rConnection As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
        Dim rComm As SqlCommand = New SqlCommand()
        rConnection.Open()
        rComm.Connection = rConnection
        Try
            ' EXISTS yields 1 or 0, which CBool turns into True or False. The result is negated on
            ' return so that True means the key is free.
            rComm.CommandText = "SELECT CASE WHEN EXISTS(SELECT * FROM Tbl_EncomendasLight WHERE strExercicio = @Exercicio AND strSeccao = @Seccao AND strTipoDoc = @TipoDoc AND intNumero = @Numero) THEN 1 ELSE 0 END"
            rComm.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = Exercicio
            rComm.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = Seccao
            rComm.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = TipoDoc
            rComm.Parameters.Add("@Numero", SqlDbType.Int).Value = Numero
            rr = CBool(rComm.ExecuteScalar())
        Catch er As Exception
            MsgBox(er.Message & vbNewLine & er.StackTrace)
            rr = True
        Finally
            rConnection.Close()
            rComm = Nothing
            rConnection = Nothing
        End Try
        Return Not rr
    End Function

    ''' <summary>
    ''' Writes one new row with the key, the client, the commercial fields and the registration and
    ''' expected delivery dates. bitAnulado and bitConcluida start at 0 so the order appears in
    ''' gvDS. If the insert fails, the error is shown and False is returned.
    ''' </summary>
    Private Function Insert(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
        Dim rr As Boolean = True
        Dim rConnection As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
        Dim rComm As SqlCommand = New SqlCommand()
        ' As in IsNew, Open sits outside the Try, so a connection failure is raised rather than
        ' shown.
        rConnection.Open()
        rComm.Connection = rConnection

        Try
            rComm.CommandText = "INSERT INTO Tbl_EncomendasLight (strSeccao, strExercicio, strTipoDoc, intNumero, strNumExterno, fltDescontoTotal, strCodPag, strCodMoeda, strObs, strCodCliente, strNomeCliente, dtmDataRegisto, dtmDataPrevistaEntrega, bitAnulado, bitConcluida) VALUES (@Seccao, @Exercicio, @TipoDoc, @Numero, @NumExterno, @DescontoTotal, @CodPag, @CodMoeda, @Obs, @CodCliente, @NomeCliente, @DataRegisto, @DataPrevista, 0, 0)"
            rComm.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = Seccao
            rComm.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = Exercicio
            rComm.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = TipoDoc
            rComm.Parameters.Add("@Numero", SqlDbType.Int).Value = Numero
            rComm.Parameters.Add("@NumExterno", SqlDbType.VarChar).Value = NumeroExterno
            rComm.Parameters.Add("@DescontoTotal", SqlDbType.Decimal).Value = Desconto
            rComm.Parameters.Add("@CodPag", SqlDbType.VarChar).Value = Condicao_Pagamento
            rComm.Parameters.Add("@CodMoeda", SqlDbType.VarChar).Value = Moeda_Codigo
            rComm.Parameters.Add("@Obs", SqlDbType.VarChar).Value = Observacao
            rComm.Parameters.Add("@CodCliente", SqlDbType.VarChar).Value = Cliente_Codigo
            rComm.Parameters.Add("@NomeCliente", SqlDbType.VarChar).Value = Cliente_Nome
            ' An unset Data_Registo or Data_Prevista_Entrega is Date.MinValue, which is below the
            ' range SQL Server DateTime accepts. The insert then fails and Insert returns False,
            ' so both dates must be set before Grava.
            rComm.Parameters.Add("@DataRegisto", SqlDbType.DateTime).Value = Data_Registo
            rComm.Parameters.Add("@DataPrevista", SqlDbType.DateTime).Value = Data_Prevista_Entrega
            rComm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
            rr = False
        Finally
            rConnection.Close()
            rComm = Nothing
            rConnection = Nothing
        End Try
        Return rr
    End Function

    ''' <summary>
    ''' Returns the highest Numero for this TipoDoc, Seccao and Exercicio plus one. With numbers 1
    ''' to 7 stored, the result is 8. With no rows, ExecuteScalar returns Nothing, CInt gives 0, and
    ''' the result is 1. If the connection fails, the error is shown and 0 is returned, which the
    ''' order screen treats as no number.
    ''' </summary>
    Public Shared Function GetNewNumber(tipodoc As String, seccao As String, exercicio As String) As Integer
        ' r starts at 0 and keeps that value when the outer Try fails.
        Dim r As Integer = Nothing
        Dim rcn As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
        Dim rcm As SqlCommand = New SqlCommand
        Try
            rcn.Open()
            rcm.Connection = rcn
            ' TOP 1 with descending order returns the highest intNumero for this TipoDoc, Seccao
            ' and Exercicio, the same result as MAX.
            rcm.CommandText = "SELECT TOP 1 intNumero FROM Tbl_EncomendasLight WHERE strTipoDoc = @TipoDoc AND strSeccao = @Seccao AND strExercicio = @Exercicio ORDER BY intNumero DESC"
            rcm.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = tipodoc
            rcm.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = seccao
            rcm.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = exercicio
            ' The inner Try turns a value CInt cannot convert, such as DBNull, into 1. The case
            ' with no rows needs no catch, because CInt(Nothing) is 0.
            Try
                r = CInt(rcm.ExecuteScalar()) + 1
            Catch ex As Exception
                r = 1
            End Try
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        Finally
            rcn.Close()
            rcm = Nothing
            rcn = Nothing
        End Try
        Return r
    End Function

    ''' <summary>
    ''' Returns the open orders, meaning rows with bitConcluida and bitAnulado both 0, oldest intId
    ''' first. getEncomenda reads the focused row through the aliases Secção, Exercicio, Tipo Doc
    ''' and Numero Encomenda, so those aliases must stay in step with it.
    ''' </summary>
    Public Shared Function gvDS() As DataTable
        Dim r As New DataTable
        Dim rcn As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
        Dim rcm As SqlCommand = New SqlCommand
        ' The connection is never opened here; SqlDataAdapter.Fill opens a closed connection
        ' itself and closes it again afterwards.
        rcm.Connection = rcn
        rcm.CommandText = "SELECT strSeccao AS [Secção], strExercicio AS [Exercicio], strTipoDoc AS [Tipo Doc], intNumero AS [Numero Encomenda], strNomeCliente AS [Nome Cliente], strCodCliente AS [CodCliente], dtmDataRegisto AS [Data Registo], dtmDataPrevistaEntrega AS [DataPrevista], dtmDataInicioProd AS [DataInicioProd], dtmDataConclusao AS [DataConclusao], dtmDataEntrega AS [DataEntrega], dtmEmArmazem AS [DataArmazem], bitAnulado, bitConcluida, strNomePDF AS [PDF], strUserInicioProd AS [UserInicioProd], strUserConcluido AS [UserConcluido], strUserArmazem AS [UserArmazem], strUserEntregue AS [UserEntregue] FROM Tbl_EncomendasLight WHERE bitConcluida = 0 AND bitAnulado = 0 ORDER BY intId ASC"
        Try
            Dim rDa As New SqlDataAdapter(rcm)
            ' InvariantCulture fixes how string comparison behaves when the table is sorted or
            ' filtered, independent of the machine's regional settings.
            r.Locale = Globalization.CultureInfo.InvariantCulture
            rDa.Fill(r)
        Catch ex As Exception
            ' On failure the message is shown and the table is still returned, so callers never
            ' receive Nothing.
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        End Try
        Return r
    End Function

    ''' <summary>
    ''' The Shared entry points below all follow one pattern: build an instance holding only the
    ''' key, run the private method of the same name, and return the instance as Object. The private
    ''' method's True or False result is dropped, so callers cannot tell from the return value
    ''' whether the update succeeded.
    ''' </summary>
    Public Shared Function UpdateInicio(exercicio As String, seccao As String, tipodoc As String, numero As Integer) As Object
        Dim r As New Class_RstEncomendasLight With {.Exercicio = exercicio, .Seccao = seccao, .TipoDoc = tipodoc, .Numero = numero}
        r.UpdateInicio()
        Return r
    End Function

    ''' <summary>
    ''' Stamps the start of production with the current time and user. If no row matches the full
    ''' key, nothing changes and True is still returned. Calling it again overwrites the earlier
    ''' stamp.
    ''' </summary>
    Private Function UpdateInicio() As Boolean
        Dim rcnConverte As New System.Data.SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim rcmConverte As New SqlClient.SqlCommand()
        Dim rr As Boolean = True
        rcnConverte.Open()

        Try
            rcmConverte.Connection = rcnConverte
            rcmConverte.CommandText = "UPDATE Tbl_EncomendasLight SET dtmDataInicioProd = @DataInicio, strUserInicioProd = @UserInicioProd WHERE strTipoDoc = @TipoDoc AND strSeccao = @Seccao AND strExercicio = @Exercicio AND intNumero = @NumeroEncomenda"
            ' Date.Now is taken from this machine's clock, not the database server's.
            rcmConverte.Parameters.Add("@DataInicio", SqlDbType.DateTime).Value = Date.Now
            rcmConverte.Parameters.Add("@UserInicioProd", SqlDbType.VarChar).Value = Class_RstGlobais.GlobalUtilizador
            rcmConverte.Parameters.Add("@NumeroEncomenda", SqlDbType.Int).Value = Numero
            rcmConverte.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = TipoDoc
            rcmConverte.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = Seccao
            rcmConverte.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = Exercicio
            rcmConverte.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
            rr = False
        Finally
            rcnConverte.Close()
        End Try
        Return rr
    End Function

    Public Shared Function UpdateConclusao(exercicio As String, seccao As String, tipodoc As String, numero As Integer) As Object
        Dim r As New Class_RstEncomendasLight With {.Exercicio = exercicio, .Seccao = seccao, .TipoDoc = tipodoc, .Numero = numero}
        r.UpdateConclusao()
        Return r
    End Function

    ''' <summary>
    ''' Records only the completion time and user. bitConcluida stays 0, so the order remains in the
    ''' gvDS list until UpdateDataEntrega runs.
    ''' </summary>
    Private Function UpdateConclusao(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
        Dim rcnConverte As New System.Data.SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim rcmConverte As New SqlClient.SqlCommand()
        Dim rr As Boolean = True
        rcnConverte.Open()

        Try
            rcmConverte.Connection = rcnConverte
            rcmConverte.CommandText = "UPDATE Tbl_EncomendasLight SET dtmDataConclusao = @DataConclusao, strUserConcluido = @UserConclusao WHERE strTipoDoc = @TipoDoc AND strSeccao = @Seccao AND strExercicio = @Exercicio AND intNumero = @NumeroEncomenda"
            rcmConverte.Parameters.Add("@DataConclusao", SqlDbType.DateTime).Value = Date.Now
            rcmConverte.Parameters.Add("@UserConclusao", SqlDbType.VarChar).Value = Class_RstGlobais.GlobalUtilizador
            rcmConverte.Parameters.Add("@NumeroEncomenda", SqlDbType.Int).Value = Numero
            rcmConverte.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = TipoDoc
            rcmConverte.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = Seccao
            rcmConverte.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = Exercicio
            rcmConverte.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
            rr = False
        Finally
            rcnConverte.Close()
        End Try
        Return rr
    End Function

    Public Shared Function UpdateDataArmazem(exercicio As String, seccao As String, tipodoc As String, numero As Integer) As Object
        Dim r As New Class_RstEncomendasLight With {.Exercicio = exercicio, .Seccao = seccao, .TipoDoc = tipodoc, .Numero = numero}
        r.UpdateDataArmazem()
        Return r
    End Function

    ''' <summary>
    ''' Writes dtmEmArmazem and strUserArmazem in the same way. None of the stage methods checks
    ''' that an earlier stage was recorded, so stages can be stamped in any order.
    ''' </summary>
    Private Function UpdateDataArmazem() As Boolean
        Dim rcnConverte As New System.Data.SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim rcmConverte As New SqlClient.SqlCommand()
        Dim rr As Boolean = True
        rcnConverte.Open()

        Try
            rcmConverte.Connection = rcnConverte
            rcmConverte.CommandText = "UPDATE Tbl_EncomendasLight SET dtmEmArmazem = @DataArmazem, strUserArmazem = @UserArmazem WHERE strTipoDoc = @TipoDoc AND strSeccao = @Seccao AND strExercicio = @Exercicio AND intNumero = @NumeroEncomenda"
            rcmConverte.Parameters.Add("@DataArmazem", SqlDbType.DateTime).Value = Date.Now
            rcmConverte.Parameters.Add("@UserArmazem", SqlDbType.VarChar).Value = Class_RstGlobais.GlobalUtilizador
            rcmConverte.Parameters.Add("@NumeroEncomenda", SqlDbType.Int).Value = Numero
            rcmConverte.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = TipoDoc
            rcmConverte.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = Seccao
            rcmConverte.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = Exercicio
            rcmConverte.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
            rr = False
        Finally
            rcnConverte.Close()
        End Try
        Return rr
    End Function

    Public Shared Function UpdateDataEntrega(exercicio As String, seccao As String, tipodoc As String, numero As Integer) As Object
        Dim r As New Class_RstEncomendasLight With {.Exercicio = exercicio, .Seccao = seccao, .TipoDoc = tipodoc, .Numero = numero}
        r.UpdateDataEntrega()
        Return r
    End Function

    ''' <summary>
    ''' Delivery is the only step that sets bitConcluida = 1. Along with stamping the delivery time
    ''' and user, this removes the order from the gvDS list.
    ''' </summary>
    Private Function UpdateDataEntrega(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
        Dim rcnConverte As New System.Data.SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim rcmConverte As New SqlClient.SqlCommand()
        Dim rr As Boolean = True
        rcnConverte.Open()

        Try
            rcmConverte.Connection = rcnConverte
            rcmConverte.CommandText = "UPDATE Tbl_EncomendasLight SET dtmDataEntrega = @DataEntrega, strUserEntregue = @UserEntregue, bitConcluida = 1 WHERE strTipoDoc = @TipoDoc AND strSeccao = @Seccao AND strExercicio = @Exercicio AND intNumero = @NumeroEncomenda"
            rcmConverte.Parameters.Add("@DataEntrega", SqlDbType.DateTime).Value = Date.Now
            rcmConverte.Parameters.Add("@UserEntregue", SqlDbType.VarChar).Value = Class_RstGlobais.GlobalUtilizador
            rcmConverte.Parameters.Add("@NumeroEncomenda", SqlDbType.Int).Value = Numero
            rcmConverte.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = TipoDoc
            rcmConverte.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = Seccao
            rcmConverte.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = Exercicio
            rcmConverte.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
            rr = False
        Finally
            rcnConverte.Close()
        End Try
        Return rr
    End Function

    Public Shared Function RemoverEncomenda(exercicio As String, seccao As String, tipodoc As String, numero As Integer) As Object
        Dim r As New Class_RstEncomendasLight With {.Exercicio = exercicio, .Seccao = seccao, .TipoDoc = tipodoc, .Numero = numero}
        r.RemoverEncomenda()
        Return r
    End Function

    ''' <summary>
    ''' Annuls the order rather than deleting the row. gvDS stops listing it, but IsNew and
    ''' GetNewNumber do not filter on bitAnulado, so its Numero still counts and is not handed out
    ''' again.
    ''' </summary>
    Private Function RemoverEncomenda()
        Dim rcnConverte As New System.Data.SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim rcmConverte As New SqlClient.SqlCommand()
        Dim rr As Boolean = True
        rcnConverte.Open()

        Try
            rcmConverte.Connection = rcnConverte
            rcmConverte.CommandText = "UPDATE Tbl_EncomendasLight SET bitAnulado = 1  WHERE strTipoDoc = @TipoDoc AND strSeccao = @Seccao AND strExercicio = @Exercicio AND intNumero = @NumeroEncomenda"
            rcmConverte.Parameters.Add("@NumeroEncomenda", SqlDbType.Int).Value = Numero
            rcmConverte.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = TipoDoc
            rcmConverte.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = Seccao
            rcmConverte.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = Exercicio
            rcmConverte.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
            rr = False
        Finally
            rcnConverte.Close()
        End Try
        Return rr
    End Function

    Public Shared Function updatePath(nomepdf As String, exercicio As String, seccao As String, tipodoc As String, numero As Integer) As Object
        Dim r As New Class_RstEncomendasLight With {.Exercicio = exercicio, .Seccao = seccao, .TipoDoc = tipodoc, .Numero = numero, .NomePDF = nomepdf}
        r.updatePath()
        Return r
    End Function

    ''' <summary>
    ''' Only the PDF name is stored. Errors here show the message box and return False, which the
    ''' Shared wrapper discards.
    ''' </summary>
    Private Function updatePath()
        Dim rr As Boolean = True
        Dim rConnection As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
        Dim rComm As SqlCommand = New SqlCommand()
        ' Unlike the stage methods, Open sits inside the Try here, so a connection failure is
        ' shown rather than raised.
        Try
            rConnection.Open()
            rComm.Connection = rConnection
            rComm.CommandText = "UPDATE Tbl_EncomendasLight SET strNomePDF = @NomePDF WHERE strTipoDoc = @TipoDoc AND strSeccao = @Seccao AND strExercicio = @Exercicio AND intNumero = @NumeroEncomenda"
            rComm.Parameters.Add("@NomePDF", SqlDbType.VarChar).Value = NomePDF
            rComm.Parameters.Add("@NumeroEncomenda", SqlDbType.Int).Value = Numero
            rComm.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = TipoDoc
            rComm.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = Seccao
            rComm.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = Exercicio
            rComm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
            rr = False
        Finally
            rConnection.Close()
            rComm = Nothing
            rConnection = Nothing
        End Try
        Return rr
    End Function

    ''' <summary>
    ''' The four key arguments do not decide which order is loaded: the private getEncomenda
    ''' overwrites them with the key of the focused row in FormEncomendasClienteLight.gvEncomendas
    ''' before querying.
    ''' </summary>
    Public Shared Function getEncomenda(exercicio As String, seccao As String, tipodoc As String, numero As Integer) As Object
        Dim r As New Class_RstEncomendasLight With {.Exercicio = exercicio, .Seccao = seccao, .TipoDoc = tipodoc, .Numero = numero}
        r.getEncomenda()
        Return r
    End Function

    Private Sub getEncomenda()
        ' These grid lookups run before the Try, so any exception they raise reaches the caller
        ' instead of the message box.
        Seccao = CStr(FormEncomendasClienteLight.gvEncomendas.GetFocusedRowCellValue("Secção"))
        Exercicio = CStr(FormEncomendasClienteLight.gvEncomendas.GetFocusedRowCellValue("Exercicio"))
        Numero = CInt(FormEncomendasClienteLight.gvEncomendas.GetFocusedRowCellValue("Numero Encomenda"))
        TipoDoc = CStr(FormEncomendasClienteLight.gvEncomendas.GetFocusedRowCellValue("Tipo Doc"))

        Dim rCn As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
        Dim rCm As SqlCommand = New SqlCommand()
        Try
            rCn.Open()
            rCm.Connection = rCn
            ' Fetches the order by its full key. Discount, payment, currency, observation,
            ' external number and PDF name are not selected, so those fields keep their defaults.
            rCm.CommandText = "SELECT strSeccao AS [Secção], strExercicio AS [Exercicio], strTipoDoc AS [Tipo Doc], intNumero as [Numero Encomenda], strCodCliente AS [CodCliente], strNomeCliente AS [Nome Cliente], dtmDataRegisto AS [DataRegisto], dtmDataInicioProd AS [DataInicioProd], dtmEmArmazem AS [DataArmazem], dtmDataConclusao AS [DataConclusao], dtmDataEntrega AS [DataEntrega], dtmDataPrevistaEntrega AS [DataPrevista], bitAnulado AS [Anulado], strUserInicioProd AS [UserInicioProd], strUserConcluido AS [UserConcluido], strUserArmazem AS [UserArmazem], strUserEntregue AS [UserEntregue] FROM Tbl_EncomendasLight WHERE intNumero = @Numero AND strTipoDoc = @TipoDoc AND strSeccao = @Seccao AND strExercicio = @Exercicio ORDER BY intId ASC"
            rCm.Parameters.Add("@Numero", SqlDbType.Int).Value = Numero
            rCm.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = TipoDoc
            rCm.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = Seccao
            rCm.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = Exercicio
            Dim rDt As SqlDataReader = rCm.ExecuteReader()
            ' If no row matches, only the four key fields are set and every other field keeps its
            ' default.
            If rDt.HasRows Then
                rDt.Read()
                ' Key, client and registration columns are converted without a DBNull check. A
                ' NULL in any of them raises an exception in the conversion, which the Catch
                ' shows, leaving the later fields unset.
                Seccao = CStr(rDt("Secção"))
                Exercicio = CStr(rDt("Exercicio"))
                TipoDoc = CStr(rDt("Tipo Doc"))
                Cliente_Codigo = CStr(rDt("CodCliente"))
                Cliente_Nome = CStr(rDt("Nome Cliente"))
                Numero = CInt(rDt("Numero Encomenda"))
                Data_Registo = CDate(rDt("DataRegisto"))
                ' Nullable user columns map NULL to String.Empty.
                UserInicioProd = CStr(If(IsDBNull(rDt("UserInicioProd")), String.Empty, rDt("UserInicioProd")))
                UserConcluido = CStr(If(IsDBNull(rDt("UserConcluido")), String.Empty, rDt("UserConcluido")))
                UserArmazem = CStr(If(IsDBNull(rDt("UserArmazem")), String.Empty, rDt("UserArmazem")))
                UserEntregue = CStr(If(IsDBNull(rDt("UserEntregue")), String.Empty, rDt("UserEntregue")))
                ' Nullable date columns map NULL to Date.MinValue, which marks a stage not yet
                ' reached.
                Data_Inicio = CDate(If(IsDBNull(rDt("DataInicioProd")), Date.MinValue, rDt("DataInicioProd")))
                Data_Conclusao = CDate(If(IsDBNull(rDt("DataConclusao")), Date.MinValue, rDt("DataConclusao")))
                Data_Entrega = CDate(If(IsDBNull(rDt("DataEntrega")), Date.MinValue, rDt("DataEntrega")))
                Data_Prevista_Entrega = CDate(If(IsDBNull(rDt("DataPrevista")), Date.MinValue, rDt("DataPrevista")))
                Data_Armazem = CDate(If(IsDBNull(rDt("DataArmazem")), Date.MinValue, rDt("DataArmazem")))
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
        Finally
            rCn.Close()
        End Try
    End Sub

End Class

''' <summary>
''' Holds a document header (dates, discounts, supplier, type, profile, numbering) with its list of
''' lines. GravaDocumento writes the header to Tbl_Historico_Cab and each line to Tbl_Historico_Lin
''' inside one SQL transaction. Header and lines are linked by a GUID that GravaDocumento generates
''' and copies into every line. It then calls Class_CmpDocumentos_Linhas.GravaLinha with the shared
''' connection and transaction. The transaction is committed only after every insert succeeds and is
''' rolled back otherwise.
''' </summary>
Public Class Class_CmpDocumentos

    Private dtmDataDocumento As Date
    Private dtmDataLancamento As Date
    Private fltDescontoCabecalho As Double = 0
    Private fltDescontoFinanceiro As Double = 0
    Private intId As Integer = 0
    Private strExercicio As String = String.Empty
    Private strGUID As String = String.Empty
    Private strNumExterno As String = String.Empty
    Private strSeccao As String = String.Empty
    Private cFornecedor As New Class_CmpFornecedores
    Private cLinhas As New List(Of Class_CmpDocumentos_Linhas)
    Private cPerfil As New Class_CmpPerfisImportacao
    Private cTipoDoc As New Class_CmpTiposDocumentos

    Public Property dataDocumento() As Date
        Get
            Return Me.dtmDataDocumento
        End Get
        Set(ByVal value As Date)
            Me.dtmDataDocumento = value
        End Set
    End Property

    Public Property dataLancamento() As Date
        Get
            Return Me.dtmDataLancamento
        End Get
        Set(ByVal value As Date)
            Me.dtmDataLancamento = value
        End Set
    End Property

    Public Property descontoCabecalho() As Double
        Get
            Return Me.fltDescontoCabecalho
        End Get
        Set(ByVal value As Double)
            Me.fltDescontoCabecalho = value
        End Set
    End Property

    Public Property descontoFinanceiro() As Double
        Get
            Return Me.fltDescontoFinanceiro
        End Get
        Set(ByVal value As Double)
            Me.fltDescontoFinanceiro = value
        End Set
    End Property

    Public Property exercicio() As String
        Get
            Return Me.strExercicio
        End Get
        Set(ByVal value As String)
            Me.strExercicio = value
        End Set
    End Property

    Public Property fornecedor() As Class_CmpFornecedores
        Get
            Return Me.cFornecedor
        End Get
        Set(ByVal value As Class_CmpFornecedores)
            Me.cFornecedor = value
        End Set
    End Property

    Public Property guidDocumento() As String
        Get
            Return Me.strGUID
        End Get
        Set(ByVal value As String)
            Me.strGUID = value
        End Set
    End Property

    Public Property id() As Integer
        Get
            Return Me.intId
        End Get
        Set(ByVal value As Integer)
            Me.intId = value
        End Set
    End Property

    Public Property linhas() As List(Of Class_CmpDocumentos_Linhas)
        Get
            Return Me.cLinhas
        End Get
        Set(ByVal value As List(Of Class_CmpDocumentos_Linhas))
            Me.cLinhas = value
        End Set
    End Property

    Public Property numExterno() As String
        Get
            Return Me.strNumExterno
        End Get
        Set(ByVal value As String)
            Me.strNumExterno = value
        End Set
    End Property

    Public Property perfil() As Class_CmpPerfisImportacao
        Get
            Return Me.cPerfil
        End Get
        Set(ByVal value As Class_CmpPerfisImportacao)
            Me.cPerfil = value
        End Set
    End Property

    Public Property seccao() As String
        Get
            Return Me.strSeccao
        End Get
        Set(ByVal value As String)
            Me.strSeccao = value
        End Set
    End Property

    Public Property tipoDocumento() As Class_CmpTiposDocumentos
        Get
            Return Me.cTipoDoc
        End Get
        Set(ByVal value As Class_CmpTiposDocumentos)
            Me.cTipoDoc = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True only when the header and every line were inserted and the transaction
    ''' committed. A failed line or any exception rolls back and returns False.
    ''' </summary>
    Public Function GravaDocumento() As Boolean

        Dim result As Boolean = False

        Dim myConn As SqlClient.SqlConnection = New SqlClient.SqlConnection(Class_RstGlobais.conecçao)
        Dim myCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim trans As SqlClient.SqlTransaction = Nothing

        ' A new GUID is generated on every call and stored before the Try. A retry after a failure
        ' therefore gets a different GUID, and the property changes even when nothing is saved.
        Dim g As Guid
        g = Guid.NewGuid()
        Me.guidDocumento = g.ToString

        Try
            myConn.Open()
            ' If Open throws, trans stays Nothing. That is why the rollback in the Catch sits in
            ' its own Try.
            trans = myConn.BeginTransaction("DocumentoTrans")
            myCmd.Connection = myConn
            myCmd.Transaction = trans
            ' Both dates are embedded as quoted 'yyyy-MM-dd' text without time, and the
            ' registration timestamp uses local time. Both discounts are formatted with
            ' InvariantCulture inside quotes so no decimal comma appears: 12.5 is sent as '12.5'.
            ' The GUID is embedded directly, and the text fields go through parameters.
            myCmd.CommandText = "INSERT INTO Tbl_Historico_Cab (dtmDataRegisto,strUserRegisto,strCodFornecedor,strTipoDocumento,dtmDataDocumento,strNumExterno " _
                & ",strExercicio,strSeccao,dtmDataLancamento,fltDescontoCabecalho,fltDescontoFinanceiro,strGuidPerfil,strGuidDocumento) " _
                & "VALUES ('" _
                & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & "', " _
                & "@strUserRegisto, " _
                & "@strCodFornecedor, " _
                & "@strTipoDocumento, '" _
                & Me.dataDocumento.ToString("yyyy-MM-dd") & "', " _
                & "@strNumExterno, " _
                & "@strExercicio, " _
                & "@strSeccao, '" _
                & Me.dataLancamento.ToString("yyyy-MM-dd") & "', '" _
                & Me.descontoCabecalho.ToString(System.Globalization.CultureInfo.InvariantCulture) & "', '" _
                & Me.descontoFinanceiro.ToString(System.Globalization.CultureInfo.InvariantCulture) & "', " _
                & "@strGuidPerfil, '" _
                & Me.guidDocumento & "')"
            myCmd.Parameters.AddWithValue("@strUserRegisto", If(Class_RstGlobais.GlobalUtilizador, String.Empty))
            myCmd.Parameters.AddWithValue("@strCodFornecedor", If(Me.fornecedor.codFornecedor, String.Empty))
            myCmd.Parameters.AddWithValue("@strTipoDocumento", If(Me.tipoDocumento.codDocumento, String.Empty))
            myCmd.Parameters.AddWithValue("@strNumExterno", If(Me.numExterno, String.Empty))
            myCmd.Parameters.AddWithValue("@strExercicio", If(Me.exercicio, String.Empty))
            myCmd.Parameters.AddWithValue("@strSeccao", If(Me.seccao, String.Empty))
            myCmd.Parameters.AddWithValue("@strGuidPerfil", If(Me.perfil.GuidPerfil, String.Empty))
            myCmd.ExecuteNonQuery()

            ' Marks the header as written. With an empty linhas list the loop does nothing and the
            ' header alone is committed.
            result = True

            For Each linha As Class_CmpDocumentos_Linhas In Me.linhas
                Dim objLinha As New Class_CmpDocumentos_Linhas
                ' objLinha now references the caller's line object, so setting guidDocumento
                ' changes the line inside Me.linhas itself.
                objLinha = linha
                objLinha.guidDocumento = Me.guidDocumento
                ' GravaLinha catches its own errors and returns False. The loop then stops, and
                ' the rollback below also undoes the header and any lines already inserted.
                If Not objLinha.GravaLinha(myConn, trans) Then
                    result = False
                    Exit For
                End If
            Next

            If result Then
                trans.Commit()
            Else
                trans.Rollback()
            End If

        Catch ex As Exception
            result = False
            ' The rollback can itself fail, for example when trans is still Nothing. That second
            ' error is discarded so the original one is the one logged.
            Try
                trans.Rollback()
            Catch ex2 As Exception

            End Try
            Log("ERRO: " & ex.Message & vbLf & "FONTE:" & ex.Source & vbLf & "DETALHE:" & ex.StackTrace, "GRAVA DOCUMENTO")
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace)
        Finally
            ' Lines never close the shared connection themselves; it is closed only here, after
            ' commit or rollback.
            myConn.Close()
            myCmd = Nothing
            trans = Nothing
            myConn = Nothing
        End Try

        Return result

    End Function

End Class

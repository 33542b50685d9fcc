''' <summary>
''' Holds one document line (warehouse, article, three discounts, line total) and writes it to
''' Tbl_Historico_Lin through GravaLinha. Class_CmpDocumentos.GravaDocumento passes in its open
''' connection and transaction and sets guidDocumento first. That GUID becomes strGuidCab and ties
''' the line to its header row. Unit price and quantity come from the embedded article, not from
''' fields of the line.
''' </summary>
Public Class Class_CmpDocumentos_Linhas

    Private intId As Integer = 0
    Private strGuidDocumento As String = String.Empty
    Private strArmazem As String = String.Empty
    ''' <summary>
    ''' Starts as an empty article, so a line with no assigned article is written with empty codes
    ''' and the article's default numbers.
    ''' </summary>
    Private cArtigo As New Class_CmpArtigos
    Private fltDesconto1 As Double = 0
    Private fltDesconto2 As Double = 0
    Private fltDesconto3 As Double = 0
    Private fltTotalLinha As Double = 0

    Public Property id() As Integer
        Get
            Return Me.intId
        End Get
        Set(ByVal value As Integer)
            Me.intId = value
        End Set
    End Property

    Public Property guidDocumento() As String
        Get
            Return Me.strGuidDocumento
        End Get
        Set(ByVal value As String)
            Me.strGuidDocumento = value
        End Set
    End Property

    Public Property armazem() As String
        Get
            Return Me.strArmazem
        End Get
        Set(ByVal value As String)
            Me.strArmazem = value
        End Set
    End Property

    Public Property artigo() As Class_CmpArtigos
        Get
            Return Me.cArtigo
        End Get
        Set(ByVal value As Class_CmpArtigos)
            Me.cArtigo = value
        End Set
    End Property

    Public Property desconto1() As Double
        Get
            Return Me.fltDesconto1
        End Get
        Set(ByVal value As Double)
            Me.fltDesconto1 = value
        End Set
    End Property

    Public Property desconto2() As Double
        Get
            Return Me.fltDesconto2
        End Get
        Set(ByVal value As Double)
            Me.fltDesconto2 = value
        End Set
    End Property

    Public Property desconto3() As Double
        Get
            Return Me.fltDesconto3
        End Get
        Set(ByVal value As Double)
            Me.fltDesconto3 = value
        End Set
    End Property

    Public Property totalLinha() As Double
        Get
            Return Me.fltTotalLinha
        End Get
        Set(ByVal value As Double)
            Me.fltTotalLinha = value
        End Set
    End Property

    ''' <summary>
    ''' The caller owns cn and trans: this method never commits, rolls back or closes them. It logs
    ''' and shows any error, then returns False so the caller can roll back.
    ''' </summary>
    Public Function GravaLinha(ByVal cn As SqlClient.SqlConnection, ByVal trans As SqlClient.SqlTransaction) As Boolean

        Dim result As Boolean = False

        Dim myCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

        Try
            ' Opens cn only if it is not already open. Under GravaDocumento it is already open and
            ' enlisted in the transaction.
            If Not cn.State = ConnectionState.Open Then cn.Open()
            myCmd.Connection = cn
            myCmd.Transaction = trans
            ' Each line takes its timestamp from the local clock when it is written, so lines of
            ' one document can differ from each other and from the header. The article's
            ' precoCompra and quantidade fill fltPrecoUnit and fltQtd, and every number is
            ' embedded through DoubleToQuery.
            myCmd.CommandText = "INSERT INTO Tbl_Historico_Lin (dtmDataRegisto, strUserRegisto, strGuidCab, strArmazem, strCodArtigo," _
                & " strCodBarras , fltPrecoUnit, fltQtd, fltDesconto1, fltDesconto2, fltDesconto3, fltTotalLinha) " _
                & "VALUES ('" _
                & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & "', " _
                & "@strUserRegisto, " _
                & "@strGuidCab, " _
                & "@strArmazem, " _
                & "@strCodArtigo, " _
                & "@strCodBarras, " _
                & DoubleToQuery(Me.artigo.precoCompra) & ", " _
                & DoubleToQuery(Me.artigo.quantidade) & ", " _
                & DoubleToQuery(Me.desconto1) & ", " _
                & DoubleToQuery(Me.desconto2) & ", " _
                & DoubleToQuery(Me.desconto3) & ", " _
                & DoubleToQuery(Me.totalLinha) & ")"
            myCmd.Parameters.AddWithValue("@strUserRegisto", If(Class_RstGlobais.GlobalUtilizador, String.Empty))
            ' Carries the header GUID set by GravaDocumento, which is the only column here linking
            ' the line to Tbl_Historico_Cab.
            myCmd.Parameters.AddWithValue("@strGuidCab", If(Me.guidDocumento, String.Empty))
            myCmd.Parameters.AddWithValue("@strArmazem", If(Me.armazem, String.Empty))
            myCmd.Parameters.AddWithValue("@strCodArtigo", If(Me.artigo.codArtigo, String.Empty))
            myCmd.Parameters.AddWithValue("@strCodBarras", If(Me.artigo.codBarras, String.Empty))

            myCmd.ExecuteNonQuery()
            result = True

        Catch ex As Exception
            Log("ERRO: " & ex.Message & vbLf & "FONTE:" & ex.Source & vbLf & "DETALHE:" & ex.StackTrace, "GRAVA LINHA")
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace)
            result = False
        Finally
            myCmd = Nothing

        End Try

        Return result

    End Function

End Class

''' <summary>
''' Header of a supplier goods receipt (M06_MovimentosEntrada_Cab). Each header has an internal
''' entry number, counted per document type, and is found again by id.
''' </summary>
Public Class Obj_RstMovFornecedorCab

    ''' <summary>
    ''' Creates the header when idCab is 0 or blank; idCab and numEntrada then receive its id and
    ''' its entry number (the next one of idTipoDocumento). An existing header is left as it is.
    ''' dataEntrega may be a Date or the quoted SQL literal that DateToQuery makes.
    ''' </summary>
    Public Sub NovoBDMovCab(ByRef idCab As Object, idTipoDocumento As Object, ByRef numEntrada As Object, tipoDocumento As String, numDocumento As String,
                            nomeFornecedor As String, dataEntrega As Object, user As String, matricula As String, idDepartamento As Object)
        If MovSql.Int(idCab) <> 0 Then Return
        Dim novoId As Integer = 0
        Dim novoNum As Integer = 0
        Try
            MovSql.InTransaction(
                Sub(conn, trans)
                    novoNum = MovSql.Int(MovSql.ScalarOn(conn, trans, "SELECT MAX(intNumEntrada) FROM M06_MovimentosEntrada_Cab WHERE intIdTipoDocumento = @Tipo",
                                                         "@Tipo", MovSql.Int(idTipoDocumento))) + 1
                    MovSql.ExecOn(conn, trans,
                        "INSERT INTO M06_MovimentosEntrada_Cab (intIdTipoDocumento, intNumEntrada, strTipoDocumento, strNumDocumento, strNomeFornecedor, " &
                        "dtmDataEntrega, strMatricula, intIdDepartamento, strUserRegisto, dtmDataRegisto, bitIntegradoEti) " &
                        "VALUES (@Tipo, @Num, @TipoDoc, @NumDoc, @Fornecedor, @Data, @Matricula, @Departamento, @User, GETDATE(), 0)",
                        "@Tipo", MovSql.Int(idTipoDocumento), "@Num", novoNum, "@TipoDoc", If(tipoDocumento, ""), "@NumDoc", If(numDocumento, ""),
                        "@Fornecedor", If(nomeFornecedor, ""), "@Data", MovSql.ToDate(dataEntrega), "@Matricula", If(matricula, ""),
                        "@Departamento", MovSql.Int(idDepartamento), "@User", If(user, ""))
                    novoId = MovSql.Int(MovSql.ScalarOn(conn, trans, "SELECT MAX(intId) FROM M06_MovimentosEntrada_Cab WHERE intIdTipoDocumento = @Tipo AND intNumEntrada = @Num",
                                                        "@Tipo", MovSql.Int(idTipoDocumento), "@Num", novoNum))
                End Sub)
            idCab = novoId
            numEntrada = novoNum
        Catch ex As Exception
            MsgBox("Erro ao criar o cabeçalho da entrada: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        End Try
    End Sub

    ''' <summary>
    ''' The newest header (of idTipoDocumento, when not 0): idCab and numEntrada receive its id and
    ''' entry number. msg says so when there is none.
    ''' </summary>
    Public Sub ProcuraNumDocInterno(idTipoDocumento As Integer, ByRef numEntrada As Integer, ByRef idCab As Integer, ByRef msg As String)
        msg = String.Empty
        Try
            Dim r = MovSql.Row("SELECT TOP 1 intId, intNumEntrada FROM M06_MovimentosEntrada_Cab WHERE (@Tipo = 0 OR intIdTipoDocumento = @Tipo) ORDER BY intId DESC",
                               "@Tipo", idTipoDocumento)
            If r Is Nothing Then
                msg = "Nenhuma entrada encontrada."
            Else
                idCab = MovSql.Int(r("intId"))
                numEntrada = MovSql.Int(r("intNumEntrada"))
            End If
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

    ''' <summary>Reads header idCab into the ByRef arguments; they are left as they were when it does not exist.</summary>
    Public Sub procuraEntrada(idCab As Integer, ByRef idTipoDocumento As Integer, ByRef numEntrada As Integer, ByRef tipoDocumento As String,
                              ByRef numDocumento As String, ByRef nomeFornecedor As Object, ByRef dataEntrega As Date, ByRef matricula As String,
                              ByRef idDepartamento As Integer, ByRef integrado As Boolean)
        Try
            Dim r = MovSql.Row("SELECT * FROM M06_MovimentosEntrada_Cab WHERE intId = @Id", "@Id", idCab)
            If r Is Nothing Then Return
            idTipoDocumento = MovSql.Int(r("intIdTipoDocumento"))
            numEntrada = MovSql.Int(r("intNumEntrada"))
            tipoDocumento = MovSql.Str(r("strTipoDocumento"))
            numDocumento = MovSql.Str(r("strNumDocumento"))
            nomeFornecedor = MovSql.Str(r("strNomeFornecedor"))
            If Not IsDBNull(r("dtmDataEntrega")) Then dataEntrega = CDate(r("dtmDataEntrega"))
            matricula = MovSql.Str(r("strMatricula"))
            idDepartamento = MovSql.Int(r("intIdDepartamento"))
            integrado = Not IsDBNull(r("bitIntegradoEti")) AndAlso CBool(r("bitIntegradoEti"))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Order number of the last live line of header idCab; numEncomenda is left as it was when there is none.</summary>
    Public Sub NavegaUltimaEncomenda(idCab As Integer, ByRef numEncomenda As String)
        Try
            Dim v = MovSql.Scalar("SELECT TOP 1 strNumEncomenda FROM M07_MovimentosEntrada_Lin WHERE intIdMovimentoCab = @Id AND bitEliminado IS NULL ORDER BY intIdLin DESC",
                                  "@Id", idCab)
            If v IsNot Nothing Then numEncomenda = CStr(v)
        Catch ex As Exception
        End Try
    End Sub

End Class

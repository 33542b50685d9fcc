''' <summary>
''' Lines of a supplier goods receipt (M07_MovimentosEntrada_Lin): one SSCC received against an
''' order line. A line is live while bitEliminado is NULL.
''' </summary>
Public Class Obj_RstMovLin

    ''' <summary>Writes the receipt line of SSCC sscc under header idCab; idLin receives the new line's id.</summary>
    Public Sub GravaBDMovLin(ByRef idLin As Integer, idCab As Object, numLinha As Object, idLinEncomenda As Object, numEncomenda As String, sscc As String,
                             loteFornecedor As String, loteInterno As String, idLote As Object, qtd As Object, integrado As Boolean, user As String,
                             codArtigo As String, armazem As String)
        Dim novo As Integer = 0
        Try
            MovSql.InTransaction(
                Sub(conn, trans)
                    MovSql.ExecOn(conn, trans,
                        "INSERT INTO M07_MovimentosEntrada_Lin (intIdMovimentoCab, intNumLinha, intNumLinEncomenda, strNumEncomenda, strSSCC, strLoteFornecedor, " &
                        "strLoteInterno, intIdLote, fltQuantidade, bitIntegrado, strUserRegisto, dtmDataRegisto, strCodArtigo, strCodArmazem) " &
                        "VALUES (@IdCab, @NumLinha, @IdLinEnc, @Enc, @SSCC, @LoteForn, @LoteInt, @IdLote, @Qtd, @Integrado, @User, GETDATE(), @Artigo, @Armazem)",
                        "@IdCab", MovSql.Int(idCab), "@NumLinha", MovSql.Int(numLinha), "@IdLinEnc", MovSql.Int(idLinEncomenda), "@Enc", If(numEncomenda, ""),
                        "@SSCC", If(sscc, ""), "@LoteForn", If(loteFornecedor, ""), "@LoteInt", If(loteInterno, ""), "@IdLote", MovSql.Int(idLote),
                        "@Qtd", MovSql.Num(qtd), "@Integrado", integrado, "@User", If(user, ""), "@Artigo", If(codArtigo, ""), "@Armazem", If(armazem, ""))
                    novo = MovSql.Int(MovSql.ScalarOn(conn, trans, "SELECT MAX(intIdLin) FROM M07_MovimentosEntrada_Lin WHERE intIdMovimentoCab = @IdCab AND strSSCC = @SSCC",
                                                      "@IdCab", MovSql.Int(idCab), "@SSCC", If(sscc, "")))
                End Sub)
            idLin = novo
        Catch ex As Exception
            MsgBox("Erro ao gravar a linha da entrada do SSCC " & sscc & ": " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        End Try
    End Sub

    ''' <summary>Deletes the live receipt line of the SSCC.</summary>
    Public Sub EliminaEntradaLin(sscc As String)
        Try
            MovSql.Exec("UPDATE M07_MovimentosEntrada_Lin SET bitEliminado = 1, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strSSCC = @SSCC AND bitEliminado IS NULL",
                        "@User", If(Class_RstGlobais.GlobalUtilizador, ""), "@SSCC", If(sscc, ""))
        Catch ex As Exception
            MsgBox("Erro ao eliminar a linha da entrada do SSCC " & sscc & ": " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        End Try
    End Sub

    ''' <summary>
    ''' Raises an alert (Tbl_Alertas, department 1) for each article of artigos that the ERP marks
    ''' as a risk article (View_ERP_ListaArtigosComCA_Risco), naming the SSCC it went into.
    ''' </summary>
    Public Sub VerificaArtigoAlerta(artigos As List(Of String), sscc As String, modulo As String)
        Dim alerta As New Obj_Alertas
        For Each artigo In artigos
            Dim risco = MovSql.Scalar("SELECT CA_Risco FROM View_ERP_ListaArtigosComCA_Risco WHERE strCodigo = @Artigo", "@Artigo", If(artigo, ""))
            If risco IsNot Nothing AndAlso CBool(risco) Then
                alerta.InsertAlert(1, "BeTrace - ALERTAS - Artigo de risco " & artigo,
                                   "ALERTA : O artigo de risco " & artigo & " foi utilizado no SSCC " & sscc & " (" & modulo & ").",
                                   1, Class_RstGlobais.GlobalUtilizador, Class_RstGlobais.MacAddress, modulo)
            End If
        Next
    End Sub

End Class

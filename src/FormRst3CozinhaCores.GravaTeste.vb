' Posts a test item's stock movements to the ERP as three documents and links them back to the
' SSCC tables. ButtonGravaTeste_Click builds a component issue from the SSCC's production lines,
' then a receipt and a write-off from the SSCC header row, and saves each through myEtiApp. When a
' save reports an error, the handler stops with Exit Sub. When a later step fails, EliminaDoc
' deletes the documents already saved and raises a mail and an alert record if a deletion itself
' fails. One SqlConnection built from conexao is opened and closed around each query, so each step
' must close it before the next one reopens it.
Imports System.Data.SqlClient
Imports Eticadata.ERP
Imports BETRACEDLL.Class_RstGlobais
Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the chain for the SSCC shown in LabelSSCCTeste. The steps are: issue of components,
    ''' receipt of the test item, write-off of the same article, the SSCC flagged as eliminated, and
    ''' document numbers written back to the SSCC tables.
    ''' </summary>
    Private Sub ButtonGravaTeste_Click(sender As Object, e As EventArgs) Handles ButtonGravaTeste.Click
        Dim Sqlconection As SqlConnection
        ' All four SQL steps reuse this one connection. Each Finally closes it, because calling
        ' Open on an SqlConnection that is already open throws.
        Sqlconection = New SqlClient.SqlConnection(conexao)


        ' Holds the issue number for rollback and for the final write-back. It stays 0 when GetNew
        ' does not return a new document, and that 0 is then what EliminaDoc and the final UPDATE
        ' receive.
        Dim intEntSaida As Integer = 0
        ' GetNew gives an unsaved SAI_S document for the current section. Its header number is
        ' read below before the document is saved.
        Dim saidaCompon As MovStock = myEtiApp.Movimentos.MovStocks.GetNew("SAI_S", secçao)

        If saidaCompon.IsNew Then

            intEntSaida = saidaCompon.Cabecalho.Numero

            saidaCompon.Cabecalho.Obs = "Saída de componentes para artigo TESTE." & vbNewLine &
                                        "SSCC: " & LabelSSCCTeste.Text

            ' The document date is today, with the time cut off by .Date.
            saidaCompon.AlteraDataDoc(Date.Now.Date)

            Dim intLin As Integer = 1

            Try

                Sqlconection.Open()

                'Execuçao da consulta
                Dim ReadSqlCommandArtigos As New SqlCommand()
                'Preenche a propriedade Connection
                ReadSqlCommandArtigos.Connection = Sqlconection
                'Preenche a propriedade CommandText
                ReadSqlCommandArtigos.CommandText = "SELECT [strM2004CodArtigo],[strM2004Lote],[FltQtd],[strCodArmazem] FROM [View_ListaTintasProduzidas_Lin]" &
                                                    " WHERE [strM2003SSCCCab] = @SSCC" &
                                                    " AND [strM2004User] = @Utilizador"
                ReadSqlCommandArtigos.Parameters.AddWithValue("@SSCC", LabelSSCCTeste.Text)
                ' Limits the lines to those recorded by the logged user. When GlobalUtilizador is
                ' Nothing, an empty string is sent so the parameter still carries a value.
                ReadSqlCommandArtigos.Parameters.AddWithValue("@Utilizador", If(GlobalUtilizador, String.Empty))
                Dim ReadSqlArtigos As SqlDataReader

                ReadSqlArtigos = ReadSqlCommandArtigos.ExecuteReader()

                ' The outer loop walks every result set the reader returns and the inner loop
                ' every row in it, so all rows land on consecutive lines whichever set they come
                ' from.
                If ReadSqlArtigos.HasRows Then

                    Do
                        Do While ReadSqlArtigos.Read()

                            ' The defaults are reset on each row, so a column that fails to read
                            ' leaves an empty code or a zero quantity, never the previous row's
                            ' value.
                            Dim strCodArtigo As String = ""
                            Dim strLote As String = ""
                            Dim strCodArmazem As String = ""
                            Dim fltQuant As Double = 0

                            ' Each column is read in its own Try. A NULL or a failed conversion
                            ' leaves only that field at its default, and the row is still added.
                            Try
                                strCodArtigo = ReadSqlArtigos("strM2004CodArtigo")
                            Catch Exc As Exception
                            End Try

                            Try
                                strLote = ReadSqlArtigos("strM2004Lote")
                            Catch ex As Exception
                            End Try

                            Try
                                ' The name here differs in case from the SELECT list. Reader
                                ' lookup by name falls back to a case-insensitive match, so it
                                ' still finds strCodArmazem.
                                strCodArmazem = ReadSqlArtigos("StrCodArmazem")
                            Catch exArm As Exception
                            End Try

                            Try
                                fltQuant = ReadSqlArtigos("FltQtd")
                            Catch ex As Exception
                            End Try

                            'Altera o código do artigo na linha
                            saidaCompon.AlteraArtigo(intLin, strCodArtigo, False, , , , , True)

                            ' Article, warehouse, lot and quantity all go to line intLin, and
                            ' intLin moves on only after all four, so each reader row becomes
                            ' exactly one document line.
                            saidaCompon.AlteraArmazem(intLin, strCodArmazem, True, True)

                            'altera o lote
                            saidaCompon.AlteraLote(intLin, strCodArtigo, strLote, True, False, True, True)

                            'Altera a quantidade da linha 
                            saidaCompon.AlteraQuantidade(intLin, fltQuant, True, True, True)

                            'Incrementa +1
                            intLin = intLin + 1

                        Loop
                    Loop While ReadSqlArtigos.NextResult()

                End If

                ReadSqlArtigos.Close()

                ReadSqlCommandArtigos.Dispose()

            Catch exArtigos As Exception

                ' A failure while reading leaves the issue unsaved, so nothing needs undoing and
                ' the handler just stops. The Finally below still closes the connection.
                MsgBox("Erro: " & exArtigos.Message & vbLf &
                       "Fonte:" & exArtigos.Source & vbLf &
                       "Detalhe:" & exArtigos.StackTrace, vbOKOnly + vbCritical, "Be-Trace")

                Exit Sub
            Finally
                Sqlconection.Close()
            End Try


            ' Totals are recalculated once all lines are in, before the line count check and
            ' validation.
            saidaCompon.CalculaTotais()

            ' With no component rows the issue document is not saved, a message is shown and the
            ' flow stops before the receipt.
            If saidaCompon.Lines.Count > 0 Then

                ' guarda dados
                Try
                    ' When Validate returns False, the document is not saved, a message is shown,
                    ' and the flow stops.
                    If saidaCompon.Validate() = True Then

                        ' Problems from Update are read back from EtiErrorCode,
                        ' EtiErrorDescription and EtiErrorLine, and a non-empty code ends the run.
                        myEtiApp.Movimentos.MovStocks.Update(saidaCompon)

                        If Not String.IsNullOrEmpty(saidaCompon.EtiErrorCode) Then

                            MsgBox("Código Erro: " & saidaCompon.EtiErrorCode & vbNewLine &
                                                "Erro: " & saidaCompon.EtiErrorDescription & vbNewLine &
                                                "Linha Erro: " & saidaCompon.EtiErrorLine, vbOKOnly + vbCritical, "Eticadata")

                            ' No rollback is called here, because the issue is the first document
                            ' of the chain.
                            Exit Sub

                        End If

                    Else

                        MsgBox("Documento de saída de componentes inválido.", vbOKOnly + vbCritical, "Eticadata")

                        Exit Sub

                    End If

                Catch ex As Exception

                    MsgBox("Erro: " & ex.Message & vbLf &
                       "Fonte:" & ex.Source & vbLf &
                       "Detalhe:" & ex.StackTrace, vbOKOnly + vbCritical, "Eticadata")

                    Exit Sub
                Finally

                    ' This Finally runs on every path through the block, including each Exit Sub.
                    ' It resets the progress bar and disposes the issue object before the receipt
                    ' is built, so only intEntSaida is used from here on.
                    FormRst0Principal.ToolStripProgressBar1.Value = 0

                    saidaCompon.Dispose()
                End Try

            Else

                MsgBox("Documento de saída de componentes sem linhas.", vbOKOnly + vbCritical, "Eticadata")

                Exit Sub

            End If

        End If

        ' Receipt number, used for rollback and stored on the SSCC header at the end. It stays 0
        ' if GetNew does not give a new document.
        Dim intEntrada As Integer = 0

        ' The receipt holds a single line built from the SSCC header: one article, one warehouse
        ' and the current quantity, with no lot.
        Dim entrada As MovStock = myEtiApp.Movimentos.MovStocks.GetNew("ENT_S", secçao)

        If entrada.IsNew Then

            intEntrada = entrada.Cabecalho.Numero

            entrada.AlteraDataDoc(Date.Now.Date)

            entrada.Cabecalho.Obs = "Entrada de stock para artigo TESTE." & vbNewLine &
                                    "SSCC: " & LabelSSCCTeste.Text

            Dim strCodArtigo As String = String.Empty
            Dim strCodArmazem As String = String.Empty
            Dim fltQuant As Double

            Try

                Sqlconection.Open()

                'Execuçao da consulta
                Dim ReadSqlCommand As New SqlCommand("SELECT [strCodArmazem],[strArtigoCodigo],[fltQtdActual] FROM [M01_SSCC_Cab] WHERE [strIA_00_SSCC] = @SSCC", Sqlconection)
                ReadSqlCommand.Parameters.AddWithValue("@SSCC", LabelSSCCTeste.Text)
                Dim ReadSql As SqlDataReader
                ReadSql = ReadSqlCommand.ExecuteReader()

                ' The row is read and checked. If no row matches the SSCC, an error is raised and
                ' handled by the Catch below, which undoes the issue.
                If Not ReadSql.Read() Then Throw New InvalidOperationException("SSCC não encontrado: " & LabelSSCCTeste.Text)

                ' Each field is read in its own Try, so a NULL leaves the empty string or zero
                ' while the row still counts as found.
                Try
                    strCodArmazem = ReadSql("strCodArmazem")
                Catch ex As Exception

                End Try

                Try
                    fltQuant = ReadSql("fltQtdActual")
                Catch ex As Exception

                End Try

                Try
                    strCodArtigo = ReadSql("strArtigoCodigo")
                Catch Exc As Exception
                End Try

                ' Only the first matching row is used, and any further rows for the same SSCC are
                ' ignored.
                ReadSql.Close()

            Catch ex As Exception

                MsgBox("Erro: " & ex.Message & vbLf &
                       "Fonte:" & ex.Source & vbLf &
                       "Detalhe:" & ex.StackTrace, vbOKOnly + vbCritical, "Be-Trace")

                ' Only the issue is undone, because the receipt was not built.
                EliminaDoc(True, intEntSaida, False, 0)

                Exit Sub
            Finally
                ' Closing here covers the found-row path too, so the write-off query below can
                ' reopen the same connection.
                Sqlconection.Close()
            End Try

            'Altera o código do artigo na linha
            entrada.AlteraArtigo(1, strCodArtigo, False, , , , , True)

            entrada.AlteraArmazem(1, strCodArmazem, True, True)

            'Altera a quantidade da linha 
            entrada.AlteraQuantidade(1, fltQuant, True, True, True)

            ' When the receipt ends up with zero lines, the save block below is skipped with no
            ' message and the flow goes on to the write-off.
            entrada.CalculaTotais()

            If entrada.Lines.Count > 0 Then

                ' guarda dados
                Try
                    If entrada.Validate() = True Then

                        myEtiApp.Movimentos.MovStocks.Update(entrada)

                        If Not String.IsNullOrEmpty(entrada.EtiErrorCode) Then

                            MsgBox("Código Erro: " & entrada.EtiErrorCode & vbNewLine &
                                                "Erro: " & entrada.EtiErrorDescription & vbNewLine &
                                                "Linha Erro: " & entrada.EtiErrorLine, vbOKOnly + vbCritical, "Eticadata")

                            ' The issue is already saved at this point, so a failed receipt save
                            ' deletes the issue through EliminaDoc. Only the issue is passed for
                            ' deletion.
                            EliminaDoc(True, intEntSaida, False, 0)

                            Exit Sub

                        End If

                    Else

                        MsgBox("Documento de entrada de stock inválido.", vbOKOnly + vbCritical, "Eticadata")

                        EliminaDoc(True, intEntSaida, False, 0)

                        Exit Sub

                    End If

                Catch ex As Exception

                    MsgBox("Erro: " & ex.Message & vbLf &
                       "Fonte:" & ex.Source & vbLf &
                       "Detalhe:" & ex.StackTrace, vbOKOnly + vbCritical, "Eticadata")

                    EliminaDoc(True, intEntSaida, False, 0)

                    Exit Sub
                End Try

            End If

        End If

        ' A second SAI_S document, built from the same SSCC header row as the receipt, with the
        ' header's current quantity on its line.
        Dim saidaEliminar As MovStock = myEtiApp.Movimentos.MovStocks.GetNew("SAI_S", secçao)

        If saidaEliminar.IsNew Then

            saidaEliminar.Cabecalho.Obs = "Baixa de stock de artigo TESTE." & vbNewLine &
                                        "SSCC: " & LabelSSCCTeste.Text

            saidaEliminar.AlteraDataDoc(Date.Now.Date)

            Try

                Sqlconection.Open()

                'Execuçao da consulta
                Dim ReadSqlCommand As New SqlCommand
                'Preenche a propriedade Connection
                ReadSqlCommand.Connection = Sqlconection
                'Preenche a propriedade CommandText
                ReadSqlCommand.CommandText = "SELECT [strArtigoCodigo],[strCodArmazem],[fltQtdActual] FROM [M01_SSCC_Cab] WHERE [strIA_00_SSCC] = @SSCC"
                ReadSqlCommand.Parameters.AddWithValue("@SSCC", LabelSSCCTeste.Text)

                Dim ReadSql As SqlDataReader
                ReadSql = ReadSqlCommand.ExecuteReader()

                If ReadSql.HasRows Then

                    Do
                        Do While ReadSql.Read()

                            Dim strCodArtigo As String = ""
                            Dim strCodArmazem As String = ""
                            Dim fltQtdActual As Double = 0

                            Try
                                strCodArtigo = ReadSql("strArtigoCodigo")
                            Catch Exc As Exception

                            End Try

                            Try
                                strCodArmazem = ReadSql("strCodArmazem")
                            Catch Exc As Exception

                            End Try

                            Try
                                fltQtdActual = ReadSql("fltQtdActual")
                            Catch Exc As Exception

                            End Try

                            'Altera o código do artigo na linha
                            saidaEliminar.AlteraArtigo(1, strCodArtigo, , , , , True)

                            saidaEliminar.AlteraArmazem(1, strCodArmazem, True, True)

                            saidaEliminar.AlteraQuantidade(1, fltQtdActual, True, True, True)

                        Loop
                    Loop While ReadSql.NextResult()

                End If

                ReadSql.Close()

            Catch ex As Exception

                MsgBox("Erro: " & ex.Message & vbLf &
                                       "Fonte:" & ex.Source & vbLf &
                                       "Detalhe:" & ex.StackTrace, vbOKOnly + vbCritical, "Be-Trace")

                ' Both earlier documents are saved by now, so the issue and the receipt are both
                ' passed to EliminaDoc.
                EliminaDoc(True, intEntSaida, True, intEntrada)

                Exit Sub

            Finally

                Sqlconection.Close()

            End Try

        End If

        ' This sits outside the IsNew check, so it runs either way. With no lines, the save block
        ' is skipped and the final write-back still runs.
        saidaEliminar.CalculaTotais()

        If saidaEliminar.Lines.Count > 0 Then

            ' guarda dados
            Try
                If saidaEliminar.Validate() = True Then

                    myEtiApp.Movimentos.MovStocks.Update(saidaEliminar)

                    ' A non-empty code after Update undoes the issue and the receipt. The
                    ' write-off itself is not deleted on this path.
                    If Not String.IsNullOrEmpty(saidaEliminar.EtiErrorCode) Then

                        MsgBox("Código Erro: " & saidaEliminar.EtiErrorCode & vbNewLine &
                                            "Erro: " & saidaEliminar.EtiErrorDescription & vbNewLine &
                                            "Linha Erro: " & saidaEliminar.EtiErrorLine, vbOKOnly + vbCritical, "Eticadata")

                        EliminaDoc(True, intEntSaida, True, intEntrada)

                        Exit Sub

                    Else

                        ' The SSCC is flagged only after the write-off saves with no error code.
                        ' bitM2003Eliminado is set to 1, and the change date comes from the server
                        ' clock through GETDATE.
                        Try

                            'atualiza dados da tabela sscc master

                            Sqlconection.Open()

                            Dim SqlCommandUpdate2 As New SqlCommand With {.Connection = Sqlconection,
                        .CommandText = "UPDATE [USR_Rst2_M2003_SSCC_Cab]" &
                        " SET [bitM2003Eliminado] = 1" &
                        ", [dtmM2004DataAlteracao] = GETDATE()" &
                        " WHERE [strM2003IA_00_SSCC] = @SSCC"}
                            SqlCommandUpdate2.Parameters.AddWithValue("@SSCC", LabelSSCCTeste.Text)

                            SqlCommandUpdate2.ExecuteNonQuery()

                            'encerrar comando
                            SqlCommandUpdate2.Dispose()

                        Catch ex As Exception

                            ' When the flag update fails, all three documents are undone.
                            ' EliminaDoc deletes the issue and the receipt, and the write-off is
                            ' deleted here directly, because EliminaDoc takes only one SAI_S
                            ' number.
                            MsgBox("Erro ao eliminar artigo TESTE, será feito um rollback das ações efectuadas no Eticadata.", vbOKOnly + vbCritical, "Be-Trace")

                            EliminaDoc(True, intEntSaida, True, intEntrada)

                            Dim ErroElimina As String = String.Empty
                            Dim ErroEnviarMail As String = String.Empty

                            ' The delete uses the current Exercicio and secçao with the
                            ' write-off's own number, and ErroElimina is checked for a message
                            ' afterwards.
                            myEtiApp.Movimentos.MovStocks.Delete(Exercicio, secçao, "SAI_S", saidaEliminar.Cabecalho.Numero, ErroElimina)

                            If ErroElimina <> "" Then

                                MsgBox("Erro ao eliminar artigo TESTE do eticadata. Por favor elimine manualmente." & vbNewLine &
                                       "Número doc. saída: " & saidaEliminar.Cabecalho.Numero, vbOKOnly + vbCritical, "Eticadata")

                                'obter destinatários de emails a enviar msg
                                Obj_EnviaEmails.CarregaDadosEnvioMails()

                                ' The alert follows the same steps as in EliminaDoc: mail settings
                                ' and recipients are loaded, the mail is sent, a mail failure is
                                ' shown, and an alert row is inserted.
                                Obj_EnviaEmails.CarregaDestinatariosMail(5)

                                Obj_EnviaEmails.EnviarMail(Mail_To,
                                                           Mail_CC,
                                                           Mail_BCC,
                                                           "JC BeTrace - ALERTAS - TINTAS",
                                                           "ALERTA : ERRO AO FAZER ROLLBACK" &
                                                           vbNewLine &
                                                           "- Número Saída Stock: " & saidaEliminar.Cabecalho.Numero & vbNewLine &
                                                           "- Utilizador: " & GlobalUtilizador & vbNewLine &
                                                           "- Data: " & Date.Now & vbNewLine &
                                                           vbNewLine &
                                                           "Por favor proceda à eliminação manual.",
                                                           "BE TRACE - ALERTA",
                                                           ErroEnviarMail
                                        )

                                If ErroEnviarMail <> String.Empty Then
                                    MsgBox("Erro ao envial e-mail" & vbNewLine & "Erro: " & ErroEnviarMail)
                                End If

                                'grava alerta 
                                Dim ObjAlert As New Obj_Alertas

                                ObjAlert.InsertAlert(2,
                                                     "JC BeTrace - ALERTAS - TINTAS",
                                                     "ALERTA : ERRO AO FAZER ROLLBACK" &
                                                     vbNewLine &
                                                     "- Número Saída Stock: " & saidaEliminar.Cabecalho.Numero & vbNewLine &
                                                     "- Utilizador: " & GlobalUtilizador & vbNewLine &
                                                     "- Data: " & Date.Now & vbNewLine &
                                                     vbNewLine &
                                                     "Por favor proceda à eliminação manual.",
                                                     1,
                                                     GlobalUtilizador,
                                                     MacAddress,
                                                     Me.Tag)

                            End If

                            ' The handler stops here whether or not the rollback succeeded. This
                            ' Finally still closes the connection, and the outer Finally resets
                            ' the progress bar.
                            Exit Sub
                        Finally
                            Sqlconection.Close()
                        End Try

                    End If

                Else

                    MsgBox("Documento de baixa de stock inválido.", vbOKOnly + vbCritical, "Eticadata")

                    EliminaDoc(True, intEntSaida, True, intEntrada)

                    Exit Sub

                End If

            Catch ex As Exception

                MsgBox("Erro: " & ex.Message & vbLf &
                       "Fonte:" & ex.Source & vbLf &
                       "Detalhe:" & ex.StackTrace, vbOKOnly + vbCritical, "Eticadata")

                EliminaDoc(True, intEntSaida, True, intEntrada)

                Exit Sub
            Finally

                ' Resets the progress bar on every path out of the write-off save, including each
                ' Exit Sub.
                FormRst0Principal.ToolStripProgressBar1.Value = 0

            End Try

        End If

        'Atualiza o nº de documento Movimento stock na tabela 
        Try

            ' Stores the receipt number on the SSCC header and the issue number on its lines, in
            ' one batch that shares @SSCC. For example, intEntrada 1234 is written as the text
            ' '1234'. The write-off number is not stored. An error here is reported, and the
            ' saved documents remain.
            Sqlconection.Open()

            'Create the SQLCommand object
            Dim SqlCommandUpdate3 As New SqlCommand
            'Assign Connection to the Connection object
            SqlCommandUpdate3.Connection = Sqlconection
            'Pass the UPDATE SQL statement to the CommandText object
            SqlCommandUpdate3.CommandText = "UPDATE [USR_Rst2_M2003_SSCC_Cab]" &
                                            " SET [StrM2003DocumentoSAP] = '" & intEntrada & "'" &
                                            " WHERE [strM2003IA_00_SSCC] = @SSCC" &
                                            " UPDATE [USR_Rst2_M2004_SSCC_Lin]" &
                                            " SET [strM2004DocumentoSAP] = '" & intEntSaida & "'" &
                                            " WHERE [strM2003SSCCCab] = @SSCC"
            SqlCommandUpdate3.Parameters.AddWithValue("@SSCC", LabelSSCCTeste.Text)

            ' ExecuteNonQuery sends both UPDATE statements in one round trip. The header row is
            ' matched on its SSCC column and the line rows on their header-SSCC column.
            SqlCommandUpdate3.ExecuteNonQuery()

            'encerrar comando
            SqlCommandUpdate3.Dispose()

        Catch ex As Exception

            ' Unlike the earlier steps, a failure here does not exit, so the print button below is
            ' still enabled.
            MsgBox("Erro: " & ex.Message & vbLf &
                   "Fonte:" & ex.Source & vbLf &
                   "Detalhe:" & ex.StackTrace, vbOKOnly + vbCritical, "Be-Trace")

        Finally
            Sqlconection.Close()
        End Try

        ' Printing becomes available only when the handler gets this far. Every Exit Sub above
        ' leaves the button as it was.
        ButtonImprimeTeste.Enabled = True
    End Sub

    ''' <summary>
    ''' Undoes saved stock documents after a later step fails. Each flag is checked on its own: the
    ''' SAI_S document intDocSaida is deleted first, then the ENT_S document intDocEntrada. A failed
    ''' delete shows the number to remove by hand, sends an alert mail and records an alert row, and
    ''' it does not stop the second delete. Callers pass False with 0 for a document that should
    ''' stay.
    ''' </summary>
    Private Sub EliminaDoc(bitEliminaSaida As Boolean, intDocSaida As Integer, bitEliminaEntrada As Boolean, intDocEntrada As Integer)

        Dim strErroElimina As String = String.Empty
        Dim strErroEnviarMail As String = String.Empty

        If bitEliminaSaida Then

            ' The delete targets the current Exercicio and secçao. strErroElimina is checked after
            ' the call, and an empty string counts as success.
            myEtiApp.Movimentos.MovStocks.Delete(Exercicio, secçao, "SAI_S", intDocSaida, strErroElimina)

            If strErroElimina <> "" Then

                MsgBox("Erro ao fazer rollback de eliminação da saída nº " & intDocSaida & ". Por favor elimine manualmente." & vbNewLine &
                       "Erro: " & strErroElimina, vbOKOnly + vbCritical, "Eticadata")

                'obter destinatários de emails a enviar msg
                Obj_EnviaEmails.CarregaDadosEnvioMails()

                ' Mail settings are loaded first, then the recipients, and only then is EnviarMail
                ' called with Mail_To, Mail_CC and Mail_BCC.
                Obj_EnviaEmails.CarregaDestinatariosMail(5)

                Obj_EnviaEmails.EnviarMail(Mail_To,
                                           Mail_CC,
                                           Mail_BCC,
                                           "JC BeTrace - ALERTAS - TINTAS",
                                           "ALERTA : ERRO AO FAZER ROLLBACK" &
                                           vbNewLine &
                                           "- Número Saída Stock: " & intDocSaida & vbNewLine &
                                           "- Utilizador: " & GlobalUtilizador & vbNewLine &
                                           "- Data: " & Date.Now & vbNewLine &
                                           vbNewLine &
                                           "Por favor proceda à eliminação manual.",
                                           "BE TRACE - ALERTA",
                                           strErroEnviarMail
                                        )

                ' A mail failure is only shown to the user, and the alert row below is still
                ' inserted.
                If Not strErroEnviarMail = String.Empty Then
                    MsgBox("Erro ao envial e-mail." & vbNewLine &
                           "Erro: " & strErroEnviarMail, vbOKOnly, "Be-Trace")
                End If

                'grava alerta 
                Dim ObjAlert As New Obj_Alertas

                ' The alert text repeats the mail body and is stored with the user, MacAddress and
                ' the form's Tag.
                ObjAlert.InsertAlert(2,
                                     "JC BeTrace - ALERTAS - TINTAS",
                                     "ALERTA : ERRO AO FAZER ROLLBACK" &
                                     vbNewLine &
                                     "- Número Saída Stock: " & intDocSaida & vbNewLine &
                                     "- Utilizador: " & GlobalUtilizador & vbNewLine &
                                     "- Data: " & Date.Now & vbNewLine &
                                     vbNewLine &
                                     "Por favor proceda à eliminação manual.",
                                     1,
                                     GlobalUtilizador,
                                     MacAddress,
                                     Me.Tag)

            End If

        End If

        ' Both message strings are cleared so an error left by the issue delete is not read as a
        ' failure of the receipt delete.
        strErroElimina = String.Empty
        strErroEnviarMail = String.Empty

        If bitEliminaEntrada Then

            ' The receipt is deleted after the issue, followed by the same message, mail and alert
            ' steps, with the receipt number in the text.
            myEtiApp.Movimentos.MovStocks.Delete(Exercicio, secçao, "ENT_S", intDocEntrada, strErroElimina)

            If strErroElimina <> "" Then

                MsgBox("Erro ao fazer rollback de eliminação da entrada nº " & intDocEntrada & ". Por favor elimine manualmente." & vbNewLine &
                       "Erro: " & strErroElimina, vbOKOnly + vbCritical, "Eticadata")

                'obter destinatários de emails a enviar msg
                Obj_EnviaEmails.CarregaDadosEnvioMails()

                Obj_EnviaEmails.CarregaDestinatariosMail(5)

                Obj_EnviaEmails.EnviarMail(Mail_To,
                                           Mail_CC,
                                           Mail_BCC,
                                           "JC BeTrace - ALERTAS - TINTAS",
                                           "ALERTA : ERRO AO FAZER ROLLBACK" &
                                           vbNewLine &
                                           "- Número Entrada Stock: " & intDocEntrada & vbNewLine &
                                           "- Utilizador: " & GlobalUtilizador & vbNewLine &
                                           "- Data: " & Date.Now & vbNewLine &
                                           vbNewLine &
                                           "Por favor proceda à eliminação manual.",
                                           "BE TRACE - ALERTA",
                                           strErroEnviarMail
                                        )

                If Not strErroEnviarMail = String.Empty Then
                    MsgBox("Erro ao envial e-mail." & vbNewLine &
                           "Erro: " & strErroEnviarMail, vbOKOnly, "Be-Trace")
                End If

                'grava alerta 
                Dim ObjAlert As New Obj_Alertas

                ObjAlert.InsertAlert(2,
                                     "JC BeTrace - ALERTAS - TINTAS",
                                     "ALERTA : ERRO AO FAZER ROLLBACK" &
                                     vbNewLine &
                                     "- Número Entrada Stock: " & intDocEntrada & vbNewLine &
                                     "- Utilizador: " & GlobalUtilizador & vbNewLine &
                                     "- Data: " & Date.Now & vbNewLine &
                                     vbNewLine &
                                     "Por favor proceda à eliminação manual.",
                                     1,
                                     GlobalUtilizador,
                                     MacAddress,
                                     Me.Tag)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the drawing viewer only when PictureBoxDesenho is showing an image. The viewer loads
    ''' the file from the location getImageLocation returns for LabelCodDesenho.Text and zooms it to
    ''' fit.
    ''' </summary>
    Private Sub PictureBoxDesenho_Click(sender As Object, e As EventArgs) Handles PictureBoxDesenho.Click
        Dim form_design As New FormRst3VisualizaDesenho

        If Not PictureBoxDesenho.Image Is Nothing Then

            form_design.PictureBox1.ImageLocation = getImageLocation(LabelCodDesenho.Text)
            form_design.PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

            ' ShowDialog blocks until the viewer closes, and the form is disposed right after.
            form_design.ShowDialog()
            form_design.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Reloads the sample list each time the box is ticked or cleared.
    ''' </summary>
    Private Sub CheckBoxTodosDesenhos_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxTodosDesenhos.CheckedChanged
        CarregaAmostras()
    End Sub

    ''' <summary>
    ''' Reloads the approved drawings each time the box is ticked or cleared.
    ''' </summary>
    Private Sub CheckBoxTodosDesenhosAprov_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxTodosDesenhosAprov.CheckedChanged
        CarregaDesenhosAprov()
    End Sub

End Class

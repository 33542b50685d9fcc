Partial Public Class FormRst1X64Comunications
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index used for every X_ and x_ array in this class, so all stored state for a request goes
    ''' to the slot T points at when the request is handled.
    ''' </summary>
    Dim T As Integer

    ''' <summary>
    ''' Raw field values that ReceiveScreen trims in place and then copies, cleaned, into the X_
    ''' arrays.
    ''' </summary>
    Dim qtd As String, SSCC As String, CARRO As String, Maquina As String, CodDesenho As String
    Dim nome As String, password As String, operadores As String
    ''' <summary>
    ''' x_login keeps only the first four characters of the login name, and that value is the
    ''' operator passed to every pause and production call.
    ''' </summary>
    Dim X_Nome() As String, x_login() As String, X_Pass() As String
    ''' <summary>
    ''' Filled by an implicit String-to-Double conversion, so input such as "3" gives 3.0, while ""
    ''' or "abc" throws and leads to the matching Erro02 or Erro03 screen.
    ''' </summary>
    Dim X_Qtd() As Double, X_NumOperadores() As Double
    ''' <summary>
    ''' Set by Prod03 from the car count that VerificaExisteLotesPorEstampar returns.
    ''' </summary>
    Dim X_CARROs() As Integer
    ''' <summary>
    ''' Set by Prod03 from the lot count that VerificaExisteLotesPorEstampar returns.
    ''' </summary>
    Dim X_LOTEs() As Integer
    ''' <summary>
    ''' X_Sscc keeps at most the last 18 characters of the scan. X_CARRO is an implicit
    ''' String-to-Integer conversion, so non-numeric text throws.
    ''' </summary>
    Dim X_Sscc() As String, X_CARRO() As Integer, X_Maquina() As String
    ''' <summary>
    ''' Prod06 sets this to 0 before VerificaIdMovimentoMaq runs, so a value still 0 after that call
    ''' selects Prod01Erro06.
    ''' </summary>
    Dim X_IdMovimentoMaq() As Integer
    ''' <summary>
    ''' Filled by ConsultaDesenhoEmProducao in Prod06 and Prod03, or taken from the typed field in
    ''' Prod04.
    ''' </summary>
    Dim X_CodDesenho() As String

    ''' <summary>
    ''' Filled by LeSSCC in STK_1, and by Prod03 with the article code that
    ''' VerificaExisteLotesPorEstampar returns.
    ''' </summary>
    Dim X_ArtigoCod() As String
    Dim X_ArtigoDescricao() As String
    Dim X_Lote() As String
    Dim X_QtdActual() As Double
    Dim X_Eliminado() As Boolean

    ''' <summary>
    ''' Set by GetSSCCAmostra. Only x_DataExp is tested, against the default Date value #12:00:00
    ''' AM#.
    ''' </summary>
    Dim x_DataRececao() As Date
    Dim x_DataInicio() As Date
    Dim x_DataFim() As Date
    Dim x_DataExp() As Date
    ''' <summary>
    ''' X_EcraRec holds the last screen name received and X_EcraEnv the last screen name requested,
    ''' both for slot T.
    ''' </summary>
    Dim X_EcraRec() As String
    Dim X_EcraEnv() As String


    ''' <summary>
    ''' Handles a screen submitted from terminal TerminalId, picked by ScrName. It validates the raw
    ''' field variables, records movements through Obj_RstMovProducao, Obj_RstPausas, GetSSCCAmostra
    ''' and ProducaoAmostra, and then calls AskScreen with either the next screen or a named error
    ''' screen. Each failing check calls AskScreen once and leaves with Exit Sub, so a later check
    ''' never overwrites the error screen already chosen.
    ''' </summary>
    Private Sub ReceiveScreen(ByRef TerminalId As String, ByRef ScrName As String)
        Dim paradoCA As Boolean
        Dim paradoancora As Boolean
        Dim paradoB01 As Boolean
        Dim paradoB04 As Boolean
        Dim paradoB02 As Boolean
        Dim paradoE01 As Boolean
        Dim SSCCExisteNaoPRod As Boolean
        ' Runs before any field variable is read in the Select below.
        T_RefreshScreen(TerminalId, ScrName)
        DoScreen(ScrName)
        'envia o ecra rec para a aplicaçao
        X_EcraRec(T) = ScrName
        ' Screens not listed here, and the empty cases below, ask for no next screen.
        Select Case ScrName
            Case "LOGIN"
                TerminalOf(TerminalId)
                ' The connection string comes from BETRACEDLL.Class_RstGlobais.conexaolog. The
                ' Catch closes the connection on every failure, including a failed Open.
                Dim cn As New SqlClient.SqlConnection()
                Try
                    cn.ConnectionString = BETRACEDLL.Class_RstGlobais.conexaolog
                    cn.Open()
                    Dim cmd As New SqlClient.SqlCommand
                    cmd.Connection = cn
                    ' Parameter values keep the query text fixed. If(nome, "") turns a Nothing
                    ' field into an empty string, so AddWithValue never gets a null value.
                    cmd.CommandText = "select * from USR_RST2_T1001Utilizadores where StrT1001Login=@login and StrT1001password=@password"
                    cmd.Parameters.AddWithValue("@login", If(nome, ""))
                    cmd.Parameters.AddWithValue("@password", If(password, ""))
                    Dim dr As SqlClient.SqlDataReader
                    dr = cmd.ExecuteReader
                    ' No matching row means the login is rejected. The terminal is switched off
                    ' again and the user is sent to USERNOTOK.
                    If dr.HasRows = False Then
                        TerminalOf(TerminalId)
                        AskScreen(TerminalId, "USERNOTOK")
                    Else
                        ' For example, the login "operador1" is stored as "oper". A name shorter
                        ' than four characters is stored unchanged.
                        x_login(T) = Strings.Left(nome, 4)
                        X_Pass(T) = password

                        ' Read must move the reader onto the row before Item can return a column.
                        ' Calling Item first throws, and the Catch then reports USERNOTOK.
                        dr.Read()
                        X_Nome(T) = dr.Item("StrT1001Utilizador")
                        TerminalOn(TerminalId)
                        ' Clears the variables left over from an earlier session before the menu
                        ' is shown.
                        LimpaVarEncomenda()
                        LimpaVarSSCC()
                        AskScreen(TerminalId, "MENU")
                    End If
                    dr.Close()
                    cn.Close()
                Catch ex As Exception
                    cn.Close()
                    TerminalOf(TerminalId)
                    AskScreen(TerminalId, "USERNOTOK")
                    Return
                End Try

            Case "Amostra01"

                ' Trim turns a Nothing field into "", so the Replace call below does not fail on a
                ' null reference.
                SSCC = Trim(SSCC)
                operadores = Trim(operadores)
                Maquina = Trim(Maquina)
                'Se não verificar o sscc -> erro 
                'Se o SSCC já estiver iniciado -> erro
                'Se o SSCC já estiver finalizado -> erro
                Try
                    ' Chr(0) padding is removed and only the last 18 characters are kept. For
                    ' example, a 20-character scan of two prefix characters and 18 digits keeps
                    ' the 18 digits, and a 10-character scan stays as it is.
                    X_Sscc(T) = Strings.Right(Strings.Trim(SSCC.Replace(Chr(0), "")), 18)
                Catch ex As Exception
                    AskScreen(TerminalId, "Amostra01Erro01")
                    Exit Sub
                End Try
                Try
                    X_NumOperadores(T) = (Trim(operadores))
                Catch ex As Exception
                    AskScreen(TerminalId, "Amostra01Erro02")
                    Exit Sub
                End Try
                ' paradoB01 is used as the failure flag for both this lookup and ProducaoAmostra.
                ' True sends the user to Amostra01Erro01.
                GetSSCCAmostra(X_Sscc(T), x_DataRececao(T), x_DataInicio(T), x_DataFim(T), x_DataExp(T), paradoB01)
                If paradoB01 = True Then
                    AskScreen(TerminalId, "Amostra01Erro01")
                    Exit Sub
                End If
                ' Any date other than the default Date value stops the INICIO step with
                ' Amostra01Erro03.
                If x_DataExp(T) <> #12:00:00 AM# Then
                    AskScreen(TerminalId, "Amostra01Erro03")
                    Exit Sub
                End If
                Try
                    X_Maquina(T) = Trim(Maquina)
                Catch ex As Exception
                    X_Maquina(T) = "ND"
                End Try
                ' Records the INICIO step with quantity 0 and the number of operators and machine
                ' just collected.
                ProducaoAmostra(X_Sscc(T), "INICIO", 0, X_NumOperadores(T), X_Maquina(T), paradoB01)
                If paradoB01 = True Then
                    AskScreen(TerminalId, "Amostra01Erro01")
                    Exit Sub
                End If
                AskScreen(TerminalId, "Amostra01")
            Case "Amostra02"
                SSCC = Trim(SSCC)
                Try
                    X_Sscc(T) = Strings.Right(Strings.Trim(SSCC.Replace(Chr(0), "")), 18)
                Catch ex As Exception
                    AskScreen(TerminalId, "Amostra02Erro01")
                    Exit Sub
                End Try
                Try
                    ' For example, "25" becomes 25.0, while "" or "x" throws and shows
                    ' Amostra02Erro02.
                    X_Qtd(T) = Trim(qtd)
                Catch ex As Exception
                    AskScreen(TerminalId, "Amostra02Erro02")
                    Exit Sub
                End Try

                GetSSCCAmostra(X_Sscc(T), x_DataRececao(T), x_DataInicio(T), x_DataFim(T), x_DataExp(T), paradoB02)
                If paradoB02 = True Then
                    AskScreen(TerminalId, "Amostra02Erro01")
                    Exit Sub
                End If
                ' Uses the same default-date test as Amostra01 before the FIM step is recorded.
                If x_DataExp(T) <> #12:00:00 AM# Then
                    AskScreen(TerminalId, "Amostra02Erro03")
                    Exit Sub
                End If
                ' Records the FIM step with the typed quantity and zero for the operator and
                ' machine arguments.
                ProducaoAmostra(X_Sscc(T), "FIM", X_Qtd(T), 0, 0, paradoB02)
                If paradoB02 = True Then
                    AskScreen(TerminalId, "Amostra02Erro01")
                    Exit Sub
                End If
                AskScreen(TerminalId, "Amostra02")
            Case "Amostra03"
                SSCC = Trim(SSCC)
                Try
                    X_Sscc(T) = Strings.Right(Strings.Trim(SSCC.Replace(Chr(0), "")), 18)
                Catch ex As Exception
                    AskScreen(TerminalId, "Amostra03Erro01")
                    Exit Sub
                End Try
                GetSSCCAmostra(X_Sscc(T), x_DataRececao(T), x_DataInicio(T), x_DataFim(T), x_DataExp(T), paradoB04)
                If paradoB04 = True Then
                    AskScreen(TerminalId, "Amostra03Erro01")
                    Exit Sub
                End If
                ' Here a set date gives Amostra03Erro02, because this screen has no quantity check
                ' in the Erro02 position.
                If x_DataExp(T) <> #12:00:00 AM# Then
                    AskScreen(TerminalId, "Amostra03Erro02")
                    Exit Sub
                End If
                ' Records the ENTREGUE step. No quantity, operators or machine are passed.
                ProducaoAmostra(X_Sscc(T), "ENTREGUE", 0, 0, 0, paradoB04)
                If paradoB04 = True Then
                    AskScreen(TerminalId, "Amostra03Erro01")
                    Exit Sub
                End If
                AskScreen(TerminalId, "Amostra03")
            Case "Prod01"
                ' VERIFICA MAQUINA OK 
                Maquina = Trim(Maquina)
                ' The machine is only stored here. It is validated later, when Prod06 is
                ' submitted.
                X_Maquina(T) = Trim(Maquina.Replace(Chr(0), ""))
                AskScreen(TerminalId, "Prod06")
            Case "Prod06"
                SSCC = Trim(SSCC)
                X_IdMovimentoMaq(T) = 0
                Dim ExisteSSCC As Integer = 0

                X_Sscc(T) = Strings.Right(Strings.Trim(SSCC.Replace(Chr(0), "")), 18)
                'Verifica se o SSCC está elimindo. SE estiver ERRO

                Dim tc As String = ""
                Dim objMovProducao As New Obj_RstMovProducao
                ' A False paradoCA means the machine check failed, and the user gets Prod01Erro03.
                objMovProducao.VerificaMaquina(X_Maquina(T), tc, paradoCA)
                If paradoCA = False Then

                    AskScreen(TerminalId, "Prod01Erro03")
                    Exit Sub
                End If

                Dim TP As String = ""
                ' These calls run before paradoCA is tested again. The test below therefore sees
                ' whatever value the calls leave in it, together with the design read into
                ' X_CodDesenho(T).
                objMovProducao.ConsultaDesenhoEmProducao(X_Maquina(T), X_CodDesenho(T), paradoCA, TP)

                objMovProducao.VerificaDesenhoSSCC(X_CodDesenho(T), X_Sscc(T), paradoCA)
                objMovProducao.VerificaSSCCEliminado(X_Sscc(T), paradoE01)
                'SE já estár iniciada a estampagem -> ERRO
                objMovProducao.VerificaIdMovimentoMaq(X_Maquina(T), X_IdMovimentoMaq(T))
                objMovProducao.VerificaSSCCInicioEstampagemPorMovimento(X_Sscc(T), X_IdMovimentoMaq(T), paradoB02)
                If paradoCA = False Then
                    AskScreen(TerminalId, "Prod01Erro04")
                    Exit Sub
                End If

                ' The error is picked in priority order: an eliminated SSCC (1), then an SSCC
                ' already started for this movement (2), then no machine movement found (3). If an
                ' SSCC is both eliminated and started, the user gets Prod01Erro01.
                If paradoE01 Then
                    ExisteSSCC = 1
                ElseIf paradoB02 Then
                    ExisteSSCC = 2
                ElseIf X_IdMovimentoMaq(T) = 0 Then
                    ExisteSSCC = 3
                End If
                If ExisteSSCC = 1 Then
                    AskScreen(TerminalId, "Prod01Erro01")
                    Exit Sub
                End If
                If ExisteSSCC = 2 Then
                    AskScreen(TerminalId, "Prod01Erro02")
                    Exit Sub
                End If
                If ExisteSSCC = 3 Then
                    AskScreen(TerminalId, "Prod01Erro06")
                    Exit Sub
                End If


                Dim objPausas As New Obj_RstPausas
                Dim idMovPaus As Integer = 0
                ' An open pause on the machine is closed under the current operator login before
                ' production starts, so a pause and a production start are not both open.
                If objPausas.verificaPausaAberta(X_Maquina(T), idMovPaus) = True Then
                    objPausas.finalizaPausa(idMovPaus, x_login(T), "")
                End If

                objMovProducao.InicioProducaoSSCC(X_Maquina(T), X_CodDesenho(T), X_Sscc(T), x_login(T), "x64 - Prod01", X_IdMovimentoMaq(T), TP)
                ' An empty text output from InicioProducaoSSCC counts as success and shows Prod06
                ' again, ready for the next SSCC. Any text shows Prod01Erro04.
                If TP = "" Then
                    AskScreen(TerminalId, "Prod06") 'confirmacao SSCC 
                Else
                    AskScreen(TerminalId, "Prod01Erro04")
                End If
            Case "Prod02"
                SSCC = Trim(SSCC)
                CARRO = Trim(CARRO)
                qtd = Trim(qtd)
                Dim ExisteSSCC As Integer = 0
                Dim objMovProducao As New Obj_RstMovProducao
                Dim TP As String = ""
                Try
                    X_Sscc(T) = Strings.Right(Strings.Trim(SSCC.Replace(Chr(0), "")), 18)
                    ' One Try covers all three conversions. A bad SSCC, car number or quantity
                    ' therefore all lead to Prod02Erro03.
                    X_CARRO(T) = Strings.Trim(CARRO.Replace(Chr(0), ""))
                    X_Qtd(T) = Strings.Trim(qtd.Replace(Chr(0), ""))
                Catch ex As Exception
                    'erro no alguma coisa aqui
                    AskScreen(TerminalId, "Prod02Erro03")
                    Exit Sub
                End Try
                objMovProducao.VerificaSSCCInicioEstampagem(X_Sscc(T), paradoCA)
                objMovProducao.VerificaSSCCEliminado(X_Sscc(T), paradoancora)
                ' The not-started code 2 is set first and is then overwritten by the eliminated
                ' code 1. For example, an SSCC that is both not started and eliminated shows
                ' Prod02Erro01.
                If paradoCA = False Then
                    ExisteSSCC = 2
                End If
                If paradoancora = True Then
                    ExisteSSCC = 1
                End If
                If ExisteSSCC = 1 Then
                    AskScreen(TerminalId, "Prod02Erro01")
                    Exit Sub
                End If
                If ExisteSSCC = 2 Then
                    AskScreen(TerminalId, "Prod02Erro02")
                    Exit Sub
                End If
                Dim objPausas As New Obj_RstPausas
                Dim idMovPaus As Integer = 0
                If objPausas.verificaPausaAberta(X_Maquina(T), idMovPaus) = True Then
                    objPausas.finalizaPausa(idMovPaus, x_login(T), "")
                End If

                ' Finishes the SSCC on the machine stored in X_Maquina(T) by the last Prod01,
                ' Prod03 or Prod04 for this slot. An empty text output shows Prod02.
                objMovProducao.FimProducaoSSCC(X_Sscc(T), X_Qtd(T), X_CARRO(T), x_login(T), "x64 - Prod02", TP)
                If TP = "" Then
                    AskScreen(TerminalId, "Prod02") 'confirmacao SSCC 
                Else
                    AskScreen(TerminalId, "Prod02Erro03")
                End If

            Case "Prod03"
                'verifica qual o o desenho a decorrer...Obter a lista de carros com lotes para vasilhar, 
                Maquina = Trim(Maquina)
                Dim objMovProducao As New Obj_RstMovProducao
                Dim sucesso As Boolean = False
                Dim TP As String = ""
                Dim codArtigo As String = String.Empty
                Dim carros As Integer
                Dim lotes As Integer
                X_Maquina(T) = Trim(Maquina.Replace(Chr(0), ""))

                ' sucesso is overwritten by the second call, and neither it nor the text output is
                ' tested. Prod03 is shown whatever these calls return.
                objMovProducao.ConsultaDesenhoEmProducao(X_Maquina(T), X_CodDesenho(T), sucesso, TP)
                objMovProducao.VerificaExisteLotesPorEstampar(X_CodDesenho(T), codArtigo, carros, lotes, sucesso)
                X_CARROs(T) = carros
                X_LOTEs(T) = lotes
                X_ArtigoCod(T) = codArtigo

                Dim objPausas As New Obj_RstPausas
                Dim idMovPaus As Integer = 0
                If objPausas.verificaPausaAberta(X_Maquina(T), idMovPaus) = True Then
                    objPausas.finalizaPausa(idMovPaus, x_login(T), "")
                End If

                ' Releases the machine and then ends production for the design read above, both
                ' under the current login.
                objMovProducao.LibertaMaquina(X_Maquina(T), x_login(T), TP)

                objMovProducao.FimProducao(X_Maquina(T), X_CodDesenho(T), x_login(T), TP)
                AskScreen(TerminalId, "Prod03") ' Menu Estampagem

            Case "Prod04"
                CodDesenho = Trim(CodDesenho)
                X_CodDesenho(T) = Trim(CodDesenho.Replace(Chr(0), ""))
                Maquina = Trim(Maquina)
                X_Maquina(T) = Trim(Maquina.Replace(Chr(0), ""))
                Dim ExisteD As Boolean
                Dim ExisteBalde As String = String.Empty
                Dim codArtigo As String = String.Empty
                Dim tc As String = ""

                Dim objMovProducao As New Obj_RstMovProducao
                ' The checks run in this order: the machine exists, the design exists, no buckets
                ' are on the machine, and the requested design is not already the one on the
                ' machine. The first check that fails picks the error screen.
                objMovProducao.VerificaMaquina(X_Maquina(T), ExisteBalde, ExisteD) ' valida se maquina existe
                If ExisteD = False Then
                    AskScreen(TerminalId, "Prod04Erro01")
                    Exit Sub
                End If
                objMovProducao.VerificaDesenho(X_CodDesenho(T), codArtigo, ExisteD) 'valida se o desenho existe
                If ExisteD = False Then
                    AskScreen(TerminalId, "Prod04Erro02")
                    Exit Sub
                End If
                objMovProducao.VerificaBaldesNaMaquina(X_Maquina(T), ExisteD)
                If ExisteD = True Then
                    AskScreen(TerminalId, "Prod04Erro04")
                    Exit Sub
                End If

                Dim ExisteDesenho As String = String.Empty
                objMovProducao.VerificaDesenhoMaquina(X_Maquina(T), ExisteDesenho)
                ' For example, asking to prepare the design that VerificaDesenhoMaquina already
                ' reports for this machine shows Prod04Erro06.
                If ExisteDesenho = X_CodDesenho(T) Then
                    AskScreen(TerminalId, "Prod04Erro06")
                    Exit Sub
                End If

                'se a máquina estier em pausa, finaliza a pausa...chama Obj RST pausa e fecha pausa
                Dim objPausas As New Obj_RstPausas
                Dim idMovPaus As Integer = 0
                If objPausas.verificaPausaAberta(X_Maquina(T), idMovPaus) = True Then
                    objPausas.finalizaPausa(idMovPaus, x_login(T), "")
                End If

                ' Both calls write to tc, so the test below sees the value left after
                ' InicioPreparacao. An empty value shows Prod00.
                objMovProducao.LibertaMaquina(X_Maquina(T), x_login(T), tc)
                objMovProducao.InicioPreparacao(X_Maquina(T), X_CodDesenho(T), x_login(T), tc)

                If tc = "" Then
                    AskScreen(TerminalId, "Prod00")
                Else
                    AskScreen(TerminalId, "Prod04Erro03")
                End If
            Case "Prod05"
                'Update tree avarias cam sscc, candidade qt, carro e operador, com
                SSCC = Trim(SSCC)
                CARRO = Trim(CARRO)
                qtd = Trim(qtd)

                Dim ExisteSSCC As Integer = 0
                Dim ExisteD1 As Boolean
                Dim objMovProducao As New Obj_RstMovProducao
                Dim msgErro As String = ""
                Try
                    X_Sscc(T) = Strings.Right(Strings.Trim(SSCC.Replace(Chr(0), "")), 18)
                    X_CARRO(T) = Strings.Trim(CARRO.Replace(Chr(0), ""))
                    X_Qtd(T) = Strings.Trim(qtd.Replace(Chr(0), ""))
                Catch ex As Exception
                    'erro no alguma coisa aqui
                    AskScreen(TerminalId, "Prod05Erro03")
                    Exit Sub
                End Try
                ' Uses the same rules as Prod02: the SSCC must be started and not eliminated, and
                ' the eliminated case takes priority.
                objMovProducao.VerificaSSCCInicioEstampagem(X_Sscc(T), ExisteD1)
                objMovProducao.VerificaSSCCEliminado(X_Sscc(T), SSCCExisteNaoPRod)
                If ExisteD1 = False Then
                    ExisteSSCC = 2
                End If
                If SSCCExisteNaoPRod = True Then
                    ExisteSSCC = 1
                End If
                If ExisteSSCC = 1 Then
                    AskScreen(TerminalId, "Prod05Erro01")
                    Exit Sub
                End If
                If ExisteSSCC = 2 Then
                    AskScreen(TerminalId, "Prod05Erro02")
                    Exit Sub
                End If
                ' Records the quantity and car as non-conforming, with the flag False. An empty
                ' msgErro shows Prod05.
                objMovProducao.ActualizaQtdNaoConforme(X_Sscc(T), X_Qtd(T), X_CARRO(T), x_login(T), False, "x64 - Prod05", msgErro)
                If msgErro = "" Then
                    AskScreen(TerminalId, "Prod05")  'Menu Estampagem
                Else
                    AskScreen(TerminalId, "Prod05Erro03")
                End If

            Case "ENCOMENDA"
            Case "BONUS"
            Case "qtderro"
                ' Sends the user back to ENCOMENDA.
                AskScreen(TerminalId, "ENCOMENDA")
            Case "STK_1"
                'Obter o SSCC Ver se existe/ Obetr informações dele para visualizar no ecra
                X_Sscc(T) = Strings.Right(SSCC, 18)
                X_Sscc(T) = Strings.Trim(X_Sscc(T))
                If Strings.Len(X_Sscc(T)) < 18 Then
                    AskScreen(TerminalId, "STK_1")
                Else
                    'Proximo ecra com as informações da tabela do sscc.
                    LeSSCC(X_Sscc(T), X_ArtigoCod(T), X_ArtigoDescricao(T), X_QtdActual(T), X_Lote(T), X_Eliminado(T))
                    AskScreen(TerminalId, "STK_2")
                End If
            Case "STK_2"
            Case "TRF_1"
            Case "TRF_2"
                ' Sends the user back to TRF_1.
                AskScreen(TerminalId, "TRF_1")
            Case "ArmDest1"
            Case "ArmDest2"
            Case "ArmDest3"
            Case "ArmDest4"
        End Select

    End Sub
    'envios de ecra x64=> aplicativo
    Private Sub AskScreen(ByRef TerminalId As String, ByRef ScrName As String)
        'envia o ecra env para a aplicaçao
        X_EcraEnv(T) = ScrName
        ' LOGIN, Prod01, Prod02, ENCOMENDA, BONUS, STK_1 and TRF_1 pass 33 as the third argument.
        ' START and every other name, such as MENU, Prod06 or any error screen, fall through to 1.
        Select Case ScrName

            Case "LOGIN"
                ' LOGIN and START also switch the terminal off before the screen is set up.
                TerminalOf(TerminalId)
                T_InitScreen(TerminalId, ScrName, 33, 0, 0)
            Case "Prod01"
                T_InitScreen(TerminalId, "Prod01", 33, 0, 0)
            Case "Prod02"
                T_InitScreen(TerminalId, "Prod02", 33, 0, 0)
            Case "ENCOMENDA"
                T_InitScreen(TerminalId, "ENCOMENDA", 33, 0, 0)
            Case "BONUS"
                T_InitScreen(TerminalId, "BONUS", 33, 0, 0)
            Case "STK_1"
                T_InitScreen(TerminalId, "STK_1", 33, 0, 0)
            Case "TRF_1"
                T_InitScreen(TerminalId, "TRF_1", 33, 0, 0)
            Case "START"
                TerminalOf(TerminalId)
                T_InitScreen(TerminalId, "START", 1, 0, 0)
            Case Else
                T_InitScreen(TerminalId, ScrName, 1, 0, 0)
        End Select


        ' Runs after T_InitScreen for every screen name, followed by T_SendScreen.
        DoScreen(ScrName)
        T_SendScreen()
    End Sub
End Class

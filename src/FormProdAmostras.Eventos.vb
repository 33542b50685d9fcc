' Event handlers for the sample-production form. A sample is created in one pass: a new SSCC, then
' an M16_AmostrasCab header row, then an M17_AmostrasLin line row that links the two, then the
' label is loaded and shown. Later clicks stamp the line's production moments or soft-delete it.
' State is shared through form-level fields: IdSSCC and SSCC are filled by SSCC creation or by
' picking a history row and then read by the label and line steps. Every write uses the connection
' string conexao and records GlobalUtilizador, and most actions end by reloading the button lists
' so the screen reflects the database.
Imports System.Data.SqlClient
Imports BETRACEDLL.Class_RstGlobais
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting

Partial Public Class FormProdAmostras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs a quantity, a version and a drawing code whose Tag holds the drawing id before it can
    ''' create anything. NovoSSCC reports failure through ssccTemp: an empty string means success,
    ''' and any other text is shown to the operator, with no rows written.
    ''' </summary>
    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click

        Dim Agora As Date
        Dim FolhaStamp As String
        Dim SSCCAmostra As String
        Dim i As Integer

        Agora = Now
        ' FolhaStamp is "L" plus the date as year, month and day; SSCCAmostra is "AM" plus a
        ' 12-digit timestamp down to seconds, so two prints in the same second get the same text.
        FolhaStamp = "L" & Agora.ToString("yyyyMMdd")
        SSCCAmostra = "AM" & Agora.ToString("yyMMddHHmmss")

        ' Only an empty box or the exact text "0" is rejected here. Any text CDbl cannot parse
        ' throws inside the Try below and is reported by the outer Catch.
        If TextBoxQtd.Text = "0" Or TextBoxQtd.Text = "" Then
            MsgBox("P.F. Preencha a Quantidade")
            Exit Sub
        ElseIf ComboBoxVersao.Text = "" Then
            MsgBox("P.F. Selecione a Versão")
            Exit Sub
        End If


        Dim ssccTemp As String = String.Empty


        Dim Rst As New obj_RstMovSSCC
        Try
            ' The same quantity fills three numeric arguments of the new SSCC.
            Rst.NovoSSCC(IdSSCC, SSCC, SSCCAmostra, TextBoxCodDesenho.Text, "ND", "AMOSTRA", "", "", FolhaStamp, CDbl(TextBoxQtd.Text), CDbl(TextBoxQtd.Text), CDbl(TextBoxQtd.Text), 0, GlobalUtilizador, "ProdAmostra", False, "1", "", "", "", ssccTemp, 0D, 0D, False)

            If ssccTemp = "" Then
                Dim ean13 As String = "3" & CodPaisEAN & CodRegCodipor & "000000001"
                Rst.calculaCheckDiditSSCC(ean13, i)

                ean13 &= i

                'insert cabecalho
                'Lancar os dados na tabela Cab
                Dim cn As New SqlConnection(conexao)

                ' One SqlConnection object is opened and closed three times in sequence. Each
                ' Finally must close it, or the next Open on the same object would fail.
                Try
                    cn.Open()

                    Dim query2 As String = "INSERT INTO [dbo].[M16_AmostrasCab]        ([intIdDesenho]           ,[intNumCamadas]         ,[dtmDataRegisto]         ,[strUserRegisto]         ,[strCodCliente]          ,[strCodDesenho]          ,[strRefCliente])   VALUES                          (@IntIdDesenho            ,@NumCamadas              ,GETDATE()                ,@User                    ,@CodCliente              ,@CodDesenho              ,@RefCliente)      "


                    Dim cmd As New SqlCommand(query2, cn)
                    cmd.Parameters.AddWithValue("@IntIdDesenho", TextBoxCodDesenho.Tag)
                    cmd.Parameters.AddWithValue("@User", GlobalUtilizador)
                    cmd.Parameters.AddWithValue("@CodCliente", ComboBoxCodCliente.Text)
                    cmd.Parameters.AddWithValue("@CodDesenho", TextBoxCodDesenho.Text)
                    cmd.Parameters.AddWithValue("@RefCliente", TextBoxRefCliente.Text)
                    cmd.Parameters.AddWithValue("@NumCamadas", TextBoxNumCamadas.Text)


                    cmd.ExecuteNonQuery()

                Catch ex As Exception
                    ' Rethrowing hands the error to the outer Catch, which shows it. The steps
                    ' after this one are then skipped, so a header row can exist with no line row.
                    Throw
                Finally
                    cn.Close()
                End Try

                Dim idCabecalho As Integer = 0
                'apanha ultima linha adicionada do cabecalho
                Try
                    cn.Open()


                    ' The header id is taken as the highest intId registered by the current user.
                    ' This assumes no other header for the same user is inserted between the
                    ' INSERT above and this SELECT.
                    Dim query15 As String = "SELECT TOP(1) intId FROM M16_AmostrasCab WHERE strUserRegisto = @UserRegisto ORDER BY intId DESC"

                    Dim cmd As New SqlCommand(query15, cn)
                    cmd.Parameters.AddWithValue("@UserRegisto", GlobalUtilizador)

                    Dim objReader As Object = cmd.ExecuteScalar


                    ' ExecuteScalar returns Nothing when no row matches, and CInt(Nothing) is 0,
                    ' so the line row would then point to header 0.
                    idCabecalho = CInt(objReader)

                Catch ex As Exception
                    Throw
                Finally
                    cn.Close()
                End Try

                Dim versao As Integer

                ' versao starts at 0, and the line row stores whatever value it holds after this
                ' call.
                CarregaDadosVersao(ComboBoxVersao.Text, TextBoxCodDesenho.Tag, versao, "")

                'insert linha
                Try
                    cn.Open()

                    Dim query As String = "INSERT INTO [dbo].[M17_AmostrasLin]            ([intIdCab]                            ,[intIdSSCCAmostra]                    ,[dtmRegisto]                          ,[strUserRegisto]                      ,[fltQtdOperadores]                    ,[strObs], intIdVersao )                       VALUES                                       (@IntIdCab                  " & vbTab & vbTab & "   ,@IntIdSSCCAmostra            " & vbTab & vbTab & "   ,GETDATE()                    " & vbTab & vbTab & "   ,@UserRegisto                 " & vbTab & vbTab & "   ,@Operadores                  " & vbTab & vbTab & "   ,@Observacoes, @versao)                "


                    Dim cmd As New SqlCommand(query, cn)
                    cmd.Parameters.AddWithValue("@IntIdCab", idCabecalho)
                    ' The id NovoSSCC gave the sample's SSCC (the serial inside the code only
                    ' matches it for a 7-character GS1 prefix).
                    cmd.Parameters.AddWithValue("@IntIdSSCCAmostra", IdSSCC)
                    cmd.Parameters.AddWithValue("@UserRegisto", GlobalUtilizador)
                    ' New lines always start with one operator; ProducaoAmostra can overwrite this
                    ' later when called with a positive operator count.
                    cmd.Parameters.AddWithValue("@Operadores", 1)
                    cmd.Parameters.AddWithValue("@Observacoes", TextBoxObsAmostra.Text)
                    cmd.Parameters.AddWithValue("@versao", versao)
                    cmd.ExecuteNonQuery()

                Catch ex As Exception
                    Throw
                Finally
                    cn.Close()
                End Try


                ' The label is cleared, reloaded and shown only after both rows are written, so it
                ' reflects the new sample.
                LimpaEtiqueta()
                CarregaDadosEtiqueta()
                FormRst9EtiquetaAmostrasCydaro.Show()
            Else
                MsgBox(ssccTemp, MsgBoxStyle.Critical, "Be-Trace")
            End If
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            ' IdSSCC is reset on success and on failure alike, so a later print never reuses a
            ' previous sample's id.
            IdSSCC = 0
        End Try

        ' Both lists are reloaded even after an error, which keeps the screen in step with
        ' whatever rows did get written.
        CarregaBotoesProducao()
        CarregaBotoesLotesAmostras()
    End Sub

    ''' <summary>
    ''' Digit buttons append their caption to the quantity. CInt(bt.Text) runs outside the Try, so a
    ''' caption that is not a number would raise an unhandled error.
    ''' </summary>
    Private Sub BtnTeclado(sender As Object, e As EventArgs) Handles _
        BtnTeclado0.Click,
        BtnTeclado1.Click, BtnTeclado2.Click, BtnTeclado3.Click, BtnTeclado4.Click,
        BtnTeclado5.Click, BtnTeclado6.Click, BtnTeclado7.Click, BtnTeclado8.Click, BtnTeclado9.Click

        Dim bt As Button = CType(sender, Button)
        Dim num As Integer = CInt(bt.Text)

        Try

            TextBoxQtd.Text &= CStr(num)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub BtnTecladoApagar(sender As Object, e As EventArgs) Handles BtnTecladoDelete.Click

        Dim bt As Button = CType(sender, Button)

        Try

            ' On an empty box, Substring(0, -1) throws, and the empty Catch turns the delete into
            ' a no-op.
            TextBoxQtd.Text = TextBoxQtd.Text.Substring(0, TextBoxQtd.Text.Length - 1)

        Catch ex As Exception

        End Try


    End Sub

    Private Sub BtnTecladoLimpar(sender As Object, e As EventArgs) Handles BtnTecladoClear.Click

        TextBoxQtd.Text = ""

    End Sub

    Private Sub BtnSair_Click(sender As Object, e As EventArgs) Handles BtnSair.Click

        Close()

    End Sub

    ''' <summary>
    ''' When a drawing code is entered, the client number is read from it. If the client combo does
    ''' not already hold that client, the client and its parent-drawing buttons are reloaded first.
    ''' The drawing details are then always loaded for the typed code.
    ''' </summary>
    Private Sub TextBoxCodDesenho_Leave(sender As Object, e As EventArgs) Handles TextBoxCodDesenho.Leave

        Dim cliente As Integer
        Dim num As Integer

        If TextBoxCodDesenho.Text = "" Then Exit Sub

        LimpaDetalhesDesenho()

        Dim codDesenho As String = TextBoxCodDesenho.Text

        GetInfoCodDesenho(codDesenho, , , cliente, num)

        ' Carrega o cliente da ficha de cliente correspondente
        Dim nCli As Boolean
        Try
            ' An empty or non-numeric combo makes CInt throw, which counts as a different client
            ' and forces the reload.
            nCli = CInt(ComboBoxCodCliente.Text) = cliente
        Catch ex As Exception
            nCli = False
        End Try
        If nCli = False Then
            ' If the code's client part could not be parsed, cliente stays 0 and the combo is set
            ' to "0".
            ComboBoxCodCliente.Text = CStr(cliente)
            CarregaClienteNome()

            ' Details are cleared a second time, after the client reload, before the drawing is
            ' loaded again.
            LimpaDetalhesDesenho()

            CarregaBotoesDesenhosPai(False)
        End If

        CarregaDadosDesenho(TextBoxCodDesenho.Text)
    End Sub


    ''' <summary>
    ''' The drawing code is read by fixed positions: character 0 is the type, 1-2 a two-digit year
    ''' offset from 2000, 4-6 the client and 8-12 the number. For example, characters 4-6 "123" give
    ''' client 123. Each part has its own Try, so a short or non-numeric part leaves that ByRef
    ''' argument at its incoming value while the other parts are still filled.
    ''' </summary>
    Private Sub GetInfoCodDesenho(desenho As String, Optional ByRef tipo As String = ".", Optional ByRef ano As Integer = 0,
                                  Optional ByRef cliente As Integer = 0, Optional ByRef numero As Integer = 0)

        Try
            tipo = desenho.Substring(0, 1)
        Catch ex As Exception
        End Try

        Try
            ano = CInt(desenho.Substring(1, 2)) + 2000
        Catch ex As Exception
        End Try

        Try
            cliente = CInt(desenho.Substring(4, 3))
        Catch ex As Exception
        End Try

        Try
            numero = CInt(desenho.Substring(8, 5))
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ComboBoxVersao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxVersao.SelectedIndexChanged, ComboBoxVersao.Leave
        Try
            ' A literal 0 is passed where the printing path receives the version id, so the result
            ' is discarded here. Errors are ignored on selection change and on leaving the combo.
            CarregaDadosVersao(ComboBoxVersao.Text, TextBoxCodDesenho.Tag, 0, "")
        Catch ex As Exception
            Return
        End Try
    End Sub

    Private Sub ComboBoxVersao_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBoxVersao.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Unlike the change and leave handler, this Enter path has no Try, so an error from
            ' the load surfaces to the caller.
            CarregaDadosVersao(ComboBoxVersao.Text, TextBoxCodDesenho.Tag, 0, "")

        End If
    End Sub

    Private Sub CarregaHistoricoBotao()

        Dim StrStartField As String = String.Empty
        Dim StrEndField As String = String.Empty

        ' Radio values 1 to 4 choose which date column bounds the history search; any other value
        ' leaves the field name empty.
        Select Case rgInicio.Properties.Items(rgInicio.SelectedIndex).Value
            Case 1
                StrStartField = "dtmRegisto"
            Case 2
                StrStartField = "dtmInicioProd"
            Case 3
                StrStartField = "dtmFimProd"
            Case 4
                StrStartField = "dtmAmostraEntregue"
        End Select

        Select Case rgFim.Properties.Items(rgFim.SelectedIndex).Value
            Case 1
                StrEndField = "dtmRegisto"
            Case 2
                StrEndField = "dtmInicioProd"
            Case 3
                StrEndField = "dtmFimProd"
            Case 4
                StrEndField = "dtmAmostraEntregue"
        End Select

        ' One day is added to the end date, so the whole last day is included; choosing the same
        ' day for both bounds gives a 24-hour window.
        CarregaHistorico(StrStartField, StrEndField, deInicio.DateTime.Date, deFim.DateTime.Date.AddHours(24))

    End Sub

    ''' <summary>
    ''' Succeeds only when exactly one data row, not a group row, is selected. On success it sets
    ''' the form field SSCC from strIA_00_SSCC and returns intIdCabSSCC through the second
    ''' parameter. The first parameter is never assigned.
    ''' </summary>
    Private Function GetEtiquetaSelecionada(Optional ByRef intIdAmostrasLin As Integer = 0, Optional ByRef intIdSSCC As Integer = 0) As Boolean
        Dim selectedRows() As Integer = gc_gvHistorico.GetSelectedRows()

        If selectedRows.Length <> 1 Then
            MsgBox("Número de linhas selecionadas inválido.", MsgBoxStyle.Exclamation, "Be-Trace")
            Return False
        End If

        If gc_gvHistorico.IsGroupRow(selectedRows(0)) Then
            MsgBox("Número de linhas selecionadas inválido.", MsgBoxStyle.Exclamation, "Be-Trace")
            Return False
        End If

        Dim dataRow As DataRow = gc_gvHistorico.GetDataRow(selectedRows(0))

        Try
            SSCC = CStr(dataRow("strIA_00_SSCC"))
            intIdSSCC = CInt(dataRow("intIdCabSSCC"))
        Catch ex As Exception
            MsgBox("Ocorreu um erro ao obter a amostra.", MsgBoxStyle.Critical, "Be-Trace")
            Return False
        End Try

        Return True

    End Function

    Private Sub btnVerMais_Click(sender As Object, e As EventArgs) Handles btnVerMais.Click
        CarregaBotoesDesenhosPai(True)
    End Sub

    ''' <summary>
    ''' An empty box keeps the previous LoadSize; a non-numeric value shows an error and also keeps
    ''' it.
    ''' </summary>
    Private Sub teVerMais_EditValueChanged(sender As Object, e As EventArgs) Handles teVerMais.EditValueChanged
        Try
            If teVerMais.Text = String.Empty Then Exit Sub

            LoadSize = CInt(teVerMais.Text)
        Catch ex As Exception
            MsgBox("O valor inserido é inválido.", MsgBoxStyle.Critical, "Be-Trace")
        End Try
    End Sub

    Private Sub BtnRefresh_Click(sender As Object, e As EventArgs) Handles BtnRefresh.Click

        ' Each tab index reloads only its own list: 0 clients, 1 parent drawings, 2 sample lots, 3
        ' production, 4 history.
        Select Case TabControl1.SelectedIndex
            Case 0
                CarregaBotoesClientes()
            Case 1
                CarregaBotoesDesenhosPai(False)
            Case 2
                CarregaBotoesLotesAmostras()
            Case 3
                CarregaBotoesProducao()
            Case 4
                CarregaHistoricoBotao()

        End Select

    End Sub

    Private Sub btnReimprimir_Click(sender As Object, e As EventArgs) Handles btnReimprimir.Click
        Dim intIdAmostrasLin As Integer = 0
        Dim intIdSSCC As Integer = 0
        ' Reprinting reuses the print path's label steps; the selection has just set SSCC for the
        ' chosen row.
        If GetEtiquetaSelecionada(intIdAmostrasLin, intIdSSCC) Then
            LimpaEtiqueta()
            CarregaDadosEtiqueta()
            FormRst9EtiquetaAmostrasCydaro.Show()
        End If
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        Dim intIdAmostrasLin As Integer = 0
        Dim intIdSSCC As Integer = 0
        ' The arguments are given in swapped order, so intIdAmostrasLin receives the SSCC header
        ' id, and both updates below use it.
        If GetEtiquetaSelecionada(intIdSSCC, intIdAmostrasLin) Then

            Try
                Using cn As New SqlConnection(conexao)
                cn.Open()
                ' Deletion is a soft delete: the SSCC header is flagged bitEliminado and stamped
                ' with the user and module, then every sample line pointing to that SSCC is
                ' flagged too. The two statements run separately, so if the second fails, the
                ' header stays flagged.
                Dim cmdEliminaSSCC As New SqlCommand("UPDATE [dbo].[M01_SSCC_Cab] SET [dtmDataAlteracao] = getdate() ,[strUserAlteracao] = @user ,[strModulo] = 'ProducaoAmostras' ,[bitEliminado] = 1 WHERE intIdCabSSCC = @intIdSSCC", cn)
                cmdEliminaSSCC.Parameters.AddWithValue("@user", GlobalUtilizador)
                cmdEliminaSSCC.Parameters.AddWithValue("@intIdSSCC", intIdAmostrasLin)
                cmdEliminaSSCC.ExecuteNonQuery()
                Dim cmdEliminaSSCC_Amostras As New SqlCommand("UPDATE [dbo].[M17_AmostrasLin] SET [bitEliminado] = 1, [strUserEliminado] = @user WHERE intIdSSCCAmostra=@intIdSSCC", cn)
                cmdEliminaSSCC_Amostras.Parameters.AddWithValue("@user", GlobalUtilizador)
                cmdEliminaSSCC_Amostras.Parameters.AddWithValue("@intIdSSCC", intIdAmostrasLin)
                cmdEliminaSSCC_Amostras.ExecuteNonQuery()
                cn.Close()
                End Using
            Catch ex As Exception
                MsgBox("Erro: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
                Exit Sub
            End Try

            MsgBox("SSCC Eliminado com Sucesso!")

            CarregaBotoesProducao()
            CarregaBotoesLotesAmostras()
        End If
    End Sub

    ''' <summary>
    ''' Records delivery of a sample. On tab 2, the id comes from the SSCC box's Tag; on tab 4, it
    ''' comes from the selected history row. On any other tab nothing is written, but the lists are
    ''' still reloaded.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim erro As String = String.Empty
        Select Case TabControl1.SelectedIndex
            Case 2

                If TextBoxSSCCAmostra.Text = "" Then
                    MsgBox("Selecione o SSCC a entregar")
                    Exit Sub
                End If

                ' Passing 0 operators leaves fltQtdOperadores unchanged, and a quantity of 0 has
                ' no effect because only "FIM" touches quantities.
                ProducaoAmostra(TextBoxSSCCAmostra.Tag, "ENTREGUE", 0, 0, erro)

                ' erro starts empty and is set only by ProducaoAmostra's Catch, so any text here
                ' means the update failed.
                If erro <> "" Then
                    MsgBox("Não Foi possivel gravar a entrega. Verifique o SSCC e volte a tentar.")
                    Exit Sub
                End If
            Case 4
                Dim intIdAmostrasLin As Integer = 0
                Dim intIdSSCC As Integer = 0
                If GetEtiquetaSelecionada(intIdAmostrasLin, intIdSSCC) = False Then
                    Exit Sub
                End If

                ProducaoAmostra(intIdSSCC, "ENTREGUE", 0, 0, erro)

                If erro <> "" Then
                    MsgBox("Não Foi possivel gravar a entrega. Verifique o SSCC e volte a tentar.")
                    Exit Sub
                End If
        End Select

        CarregaBotoesLotesAmostras()
        LimpaDetalhesAmostra()
        CarregaBotoesProducao()

    End Sub

    ''' <summary>
    ''' Momento must be "INICIO", "FIM" or "ENTREGUE". Column names are only ever taken from this
    ''' fixed set, never from input. Any other value leaves them empty, the statement fails, and erro
    ''' receives the exception's message.
    ''' </summary>
    Private Sub ProducaoAmostra(ByVal idSSCC As String, ByVal Momento As String, ByVal Qtd As Double, ByVal operadores As Double, ByRef erro As String)

        Dim Campodatamomento As String = String.Empty
        Dim CampoUtilizadormomento As String = String.Empty

        Select Case Momento

            Case "INICIO"

                Campodatamomento = "dtmInicioProd"
                CampoUtilizadormomento = "strUserProd"

            Case "FIM"


                Campodatamomento = "dtmFimProd"
                CampoUtilizadormomento = "strUserFimProd"

            Case "ENTREGUE"

                Campodatamomento = "dtmAmostraEntregue"
                CampoUtilizadormomento = "strUserEntrega"

        End Select

        Try

            Using cn As New SqlConnection(conexao)

            cn.Open()

            Dim cmd = New SqlCommand()
            cmd.Connection = cn

            'Lancar o Update do momento da amostra
            Dim query As String = "UPDATE dbo.M17_AmostrasLin SET " & Campodatamomento & " = GETDATE(), " & CampoUtilizadormomento & " = @Login" & If(operadores > 0, ", fltQtdOperadores = @operador ", "") & "  WHERE intIdSSCCAmostra = @IdSSCC"


            cmd.CommandText = query

            cmd.Parameters.AddWithValue("@Login", GlobalUtilizador)
            cmd.Parameters.AddWithValue("@operador", operadores)
            cmd.Parameters.AddWithValue("@IdSSCC", idSSCC)
            cmd.ExecuteNonQuery()

            ' Ending production also writes the final quantity to the SSCC header, setting both
            ' the stamped and the current quantity to Qtd.
            If Momento = "FIM" Then


                cmd = New SqlCommand()
                cmd.Connection = cn

                'Lancar o Update da quantidade do SSCC
                Dim query2 As String = "UPDATE dbo.M01_SSCC_Cab SET [fltQuantidadeEstampada] = @Qtd, [fltQtdActual] = @Qtd   WHERE [intIdCabSSCC] = @IdSSCC"

                cmd.CommandText = query2

                cmd.Parameters.AddWithValue("@Qtd", Qtd)
                cmd.Parameters.AddWithValue("@IdSSCC", idSSCC)
                cmd.ExecuteNonQuery()


            End If


            ' The Using block disposes the connection even when a statement throws, and the error
            ' is returned through erro.
            cn.Close()

            End Using

        Catch ex As Exception
            erro = ex.Message
        End Try

    End Sub

    Private Sub btnExportar_Click(sender As Object, e As EventArgs) Handles btnExportar.Click
        ' Export works only on the history tab (index 4).
        If TabControl1.SelectedIndex = 4 Then
            Dim dialog As New SaveFileDialog()
            dialog.FileName = "Historico Amostras - " & Date.Now.ToString("yyyyMMdd-HHmmss")
            dialog.Filter = "Excel | *.xls|PDF | *.pdf"

            If dialog.ShowDialog <> DialogResult.Cancel Then
                ' The format is chosen from the file name's ending, with a case-sensitive match; a
                ' name ending in anything other than ".xls" or ".pdf" exports nothing.
                If dialog.FileName.EndsWith(".xls") Then
                    gc_gvHistorico.ExportToXls(dialog.FileName)
                ElseIf dialog.FileName.EndsWith(".pdf") Then
                    gc_gvHistorico.ExportToPdf(dialog.FileName)
                End If
            End If
        End If
    End Sub


End Class

' Records how many non-conforming parts of one scanned SSCC have been recovered, reason by reason,
' and moves the SSCC to a destination cart. Scanning loads the SSCC's header quantities and cart
' through CarregaSSCC, which then calls CarregaMotivos to fill DataGridViewMotivos with one row
' per reason that still has non-conforming parts. The plus, minus, keypad and arrow controls move
' units between each row's Qtd and QtdNaoConf cells. CellValueChanged rebuilds the recovered,
' non-conforming and OK totals in the text boxes from the whole grid. BtnSave_Click writes the
' grid rows, then the cart move, then the header totals taken from those text boxes, and then
' sends the alert mail; LimpaSSCC resets the fields between SSCCs.
Imports BETRACEDLL

Public Class FormRst3QuantidadeRecuperada

    ''' <summary>
    ''' Quantity boxes go back to "0" rather than empty so that the CInt conversions in
    ''' CellValueChanged and BtnSave_Click can still parse them; callers clear TextBoxSSCC
    ''' themselves.
    ''' </summary>
    Private Sub LimpaSSCC()
        TextBoxUser.Text = ""
        TextBoxCarro.Text = ""
        TextBoxQtdTotal.Text = "0"
        TextBoxQtdRecuperada.Text = "0"
        TextBoxQtdOk.Text = "0"
        TextBoxQtdNConf.Text = "0"
        DataGridViewMotivos.Rows.Clear()
        TextBoxCarroDestino.Text = "0"
    End Sub

    ''' <summary>
    ''' Reads the header row of the SSCC in TextBoxSSCC, but only while StrDocumentoERP is NULL.
    ''' When no row matches, it resets the form and leaves through Exit Sub before CarregaMotivos is
    ''' reached. When a database error occurs, it shows the error and CarregaMotivos still runs
    ''' after the Finally block.
    ''' </summary>
    Private Sub CarregaSSCC()
        Dim DbConnectionSSCC As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim DbCommandSSCC As New SqlClient.SqlCommand
        Dim DbDataReaderSSCC As SqlClient.SqlDataReader = Nothing

        Dim QtdActual As Integer = 0
        Dim QtdEstampada As Integer = 0
        Dim QtdNConf As Integer = 0
        Dim QtdRecuperada As Integer = 0
        Dim CarroMae As String = String.Empty

        Try
            DbConnectionSSCC.Open()
            DbCommandSSCC.Connection = DbConnectionSSCC
            DbCommandSSCC.CommandText = "SELECT [StrCarro],[fltQuantidadeEstampada]," _
                                    & "[fltQtdActual],[fltQtdNaoConforme],[fltQuantidadeRecuperada] FROM [M01_SSCC_Cab]" _
                                    & " WHERE [strIA_00_SSCC] = @SSCC AND [StrDocumentoERP] IS NULL"
            DbCommandSSCC.Parameters.AddWithValue("@SSCC", TextBoxSSCC.Text)
            DbDataReaderSSCC = DbCommandSSCC.ExecuteReader

            If DbDataReaderSSCC.HasRows = True Then
                ' Only the first matching row is read.
                DbDataReaderSSCC.Read()

                ' Each column is read in its own Try. A NULL or unconvertible value leaves only
                ' that quantity at 0 (or the cart empty) and does not stop the other columns from
                ' loading.
                Try
                    QtdActual = DbDataReaderSSCC("fltQtdActual")
                Catch ex As Exception

                End Try
                Try
                    QtdEstampada = DbDataReaderSSCC("fltQuantidadeEstampada")
                Catch ex As Exception

                End Try
                Try
                    CarroMae = DbDataReaderSSCC("StrCarro")
                Catch ex As Exception

                End Try
                Try
                    QtdNConf = DbDataReaderSSCC("fltQtdNaoConforme")
                Catch ex As Exception

                End Try
                Try
                    QtdRecuperada = DbDataReaderSSCC("fltQuantidadeRecuperada")
                Catch ex As Exception

                End Try

                Try
                    ' The integers are turned into text implicitly when assigned to Text.
                    TextBoxQtdTotal.Text = QtdEstampada
                    TextBoxQtdOk.Text = QtdActual
                    TextBoxQtdNConf.Text = QtdNConf
                    TextBoxQtdRecuperada.Text = QtdRecuperada
                    TextBoxCarro.Text = CarroMae
                Catch ex As Exception

                End Try
                DbDataReaderSSCC.Close()
            Else
                TextBoxSSCC.Text = ""
                MsgBox("SSCC inválido.", MsgBoxStyle.OkOnly, "Be-Trace")
                LimpaSSCC()
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Erro ao carregar SSCC!" & vbCrLf & "Erro: " & ex.Message, MsgBoxStyle.Critical, "Betrace")
        Finally
            DbConnectionSSCC.Close()
            DbDataReaderSSCC = Nothing
            DbCommandSSCC = Nothing
            DbConnectionSSCC = Nothing
        End Try

        CarregaMotivos()

    End Sub

    ''' <summary>
    ''' Lists, for the scanned SSCC, every reason whose intQtdNaoConf is above 0. Each row is added
    ''' by position as Id, IdMotivo, Motivo, QtdNaoConf, recovered quantity, so the grid's column
    ''' order must match; BtnSave_Click later reads these cells back by the names IdLin, IdMotivo,
    ''' Motivo, QtdNaoConf and Qtd.
    ''' </summary>
    Private Sub CarregaMotivos()
        ' The grid is cleared first so that a rescan does not add a second copy of the rows.
        DataGridViewMotivos.Rows.Clear()
        Dim DbConnectionReg As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim DbCommandReg As New SqlClient.SqlCommand
        Dim DbDataReaderReg As SqlClient.SqlDataReader = Nothing

        Try
            DbConnectionReg.Open()
            DbCommandReg.Connection = DbConnectionReg
            DbCommandReg.CommandText = "SELECT [intId],[intIdMotivo],[strMotivo],[intQtdNaoConf]," _
                                        & "[intQtdRecuperada]" _
                                        & " FROM [View_ListaNaoConformidadesSSCC]" _
                                        & " WHERE [strSSCC] = @SSCC AND [intQtdNaoConf] > 0"
            DbCommandReg.Parameters.AddWithValue("@SSCC", TextBoxSSCC.Text)
            DbDataReaderReg = DbCommandReg.ExecuteReader

            If DbDataReaderReg.HasRows = True Then
                ' The outer Do loop walks any further result sets; with this single SELECT it runs
                ' once.
                Do
                    While DbDataReaderReg.Read = True
                        Dim Id As Integer = 0
                        Dim IdMotivo As Integer = 0
                        Dim Motivo As String = ""
                        Dim QtdNaoConf As Integer = 0
                        Dim QtdRecuperada As Integer = 0

                        ' If one column fails to convert, that column and the ones after it keep
                        ' their defaults, and the row is still added to the grid.
                        Try
                            Id = DbDataReaderReg("intId")
                            IdMotivo = DbDataReaderReg("intIdMotivo")
                            Motivo = DbDataReaderReg("strMotivo")
                            QtdNaoConf = DbDataReaderReg("intQtdNaoConf")
                            QtdRecuperada = DbDataReaderReg("intQtdRecuperada")
                        Catch ex As Exception

                        End Try

                        Try
                            DataGridViewMotivos.Rows.Add(Id, IdMotivo, Motivo, QtdNaoConf, QtdRecuperada)
                        Catch ex As Exception

                        End Try
                    End While
                Loop While DbDataReaderReg.NextResult

                DbDataReaderReg.Close()
            Else
                ' An SSCC with no open non-conforming reason has nothing to recover, so the header
                ' values that CarregaSSCC just loaded are cleared again.
                MsgBox("Não existem peças Não Conformes para o lote selecionado, impossivel recuperar peças.",
                       MsgBoxStyle.OkOnly,
                       "Be-Trace")
                TextBoxSSCC.Text = ""
                LimpaSSCC()
            End If
        Catch ex As Exception
            MsgBox("Erro ao carregar motivos!" & vbCrLf & "Erro: " & ex.Message, MsgBoxStyle.Critical, "Betrace")
        Finally
            DbConnectionReg.Close()
            DbDataReaderReg = Nothing
            DbCommandReg = Nothing
            DbConnectionReg = Nothing
        End Try

    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs one non-query statement on its own connection and reports failure through StrErro
    ''' instead of throwing. StrErro is emptied on entry and holds the exception message and source
    ''' on failure, so callers test it for empty after each call. Callers build new SqlParameter
    ''' objects for every call, since the parameters are added to this command's collection.
    ''' </summary>
    Private Sub ExecuteQuery(SqlCommand As String, ByRef StrErro As String, ParamArray Parametros() As SqlClient.SqlParameter)

        StrErro = String.Empty

        Dim DbConnection As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim DbCommand As New SqlClient.SqlCommand

        Try
            DbConnection.Open()
            DbCommand.Connection = DbConnection
            DbCommand.CommandText = SqlCommand
            DbCommand.Parameters.AddRange(Parametros)
            DbCommand.ExecuteNonQuery()

        Catch ex As Exception
            StrErro = "- Erro: " & ex.Message & vbCrLf & "- Source: " & ex.Source
        Finally
            DbConnection.Close()
            DbCommand = Nothing
            DbConnection = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Checks the SSCC, user and destination cart, then saves in order: each grid row, the cart
    ''' move, the header totals, and finally the alert mail. The cart move and the later steps run
    ''' only when every row update succeeded. The form is cleared at the end unless the cart move
    ''' reported an error.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If TextBoxSSCC.Text = "" Then
            MsgBox("Selecione o SSCC!", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        ' Exactly 18 characters are required, the same length that TextBoxSSCC_KeyDown loads.
        If TextBoxSSCC.Text.Length <> 18 Then
            MsgBox("SSCC inválido.", MsgBoxStyle.Critical, "Be-Trace")
            Exit Sub
        End If

        'Verifica se o utilizador está definido, se não estiver verifica em que linha o user se confirmou
        If TextBoxUser.Text = "" Then
            ' The user keypad reopens until a user is entered. The cancel question is asked only
            ' while the failure count equals 2; answering No keeps the loop prompting.
            Dim ContagemTentativas As Integer = 0
            Do While TextBoxUser.Text = ""
                TextBoxUser_Click(sender, e)
                If TextBoxUser.Text = "" Then
                    ContagemTentativas = ContagemTentativas + 1
                    MsgBox("Utilizador inválido!", MsgBoxStyle.Exclamation, "Be-Trace")
                End If
                If ContagemTentativas = 2 Then
                    If MsgBox("Deseja mesmo cancelar a edição de peças recuperadas?", MsgBoxStyle.YesNo, "Be-Trace") = vbYes Then
                        Exit Sub
                    End If
                End If
            Loop
        End If

        ' The cart must be non-zero and at most two characters long, e.g. 7 and 12 pass and 123 is
        ' rejected. The keypad and Leave handlers turn non-numeric input into "0".
        If TextBoxCarroDestino.Text = "0" OrElse TextBoxCarroDestino.Text = "" Then
            MsgBox("Selecione o carro de destino.", MsgBoxStyle.Critical, "Be-Trace")
            TextBoxCarroDestino.Focus()
            Exit Sub
        End If

        If TextBoxCarroDestino.Text.Length > 2 Then
            MsgBox("Carro inválido.", MsgBoxStyle.Critical, "Be-Trace")
            TextBoxCarroDestino.Focus()
            Exit Sub
        End If

        ' An empty grid gives -1, so the loop does not run and the save goes straight on to the
        ' cart move.
        Dim MaxRows As Integer = DataGridViewMotivos.Rows.Count - 1

        Dim ErrosList As New List(Of String)
        Dim StrErro As String = String.Empty

        Dim IdLin As Integer
        Dim QtdRecuperada As Integer
        Dim QtdNaoConf As Integer
        Dim IdMotivo As Integer

        Dim QueryUpdate As String

        ' Rows are updated one at a time. A failing row is added to ErrosList and the remaining
        ' rows are still written, while rows already written stay written.
        For X = 0 To MaxRows
            IdLin = DataGridViewMotivos.Rows(X).Cells("IdLin").Value
            QtdRecuperada = DataGridViewMotivos.Rows(X).Cells("Qtd").Value
            QtdNaoConf = DataGridViewMotivos.Rows(X).Cells("QtdNaoConf").Value
            IdMotivo = DataGridViewMotivos.Rows(X).Cells("IdMotivo").Value

            ' The row's current QtdNaoConf and Qtd are written together; because every grid edit
            ' keeps their sum as loaded, the pair still accounts for all of that reason's parts.
            QueryUpdate = "UPDATE [M13_SSCC_QtdNaoConforme]" _
                                    & " SET [intQtdNaoConf] = " & QtdNaoConf & "" _
                                    & ",[dtmDataAlteracao] = GETDATE() " _
                                    & ",[strUserAlteracao] = @User" _
                                    & ",[intQtdRecuperada] = " & QtdRecuperada _
                                    & ",[dtmDataRecurepacao] = GETDATE()" _
                                    & ",[strUserRecuperacao] = @User" _
                                    & " WHERE [intId] = " & IdLin
            ExecuteQuery(QueryUpdate, StrErro, New SqlClient.SqlParameter("@User", TextBoxUser.Text))
            If StrErro <> "" Then
                Dim ErroText As String = "Erro ao atualizar motivo " & DataGridViewMotivos.Rows(X).Cells("Motivo").Value & ":" & vbCrLf & StrErro
                ErrosList.Add(ErroText)
            End If
            StrErro = String.Empty
        Next

        If ErrosList.Count <> 0 Then
            Dim MsgErro As String = String.Empty
            For Each StrErro In ErrosList
                MsgErro &= vbCrLf & StrErro & vbCrLf
            Next
            MsgBox("Erro ao gravar quantidade recuperada. Por favor grave novamente." & vbCrLf _
                   & "Se o erro persistir, por favor contacte o suporte técnico." & vbCrLf _
                   & "Detalhes: " & MsgErro)
        Else
            'Muda a SSCC para o carro de destino
            Dim ObjSSCC As New obj_RstMovSSCC
            Dim msgErro As String = String.Empty
            ' The cart move runs before the header update. If msgErro comes back non-empty the sub
            ' returns, the row updates stay saved and the form keeps its values.
            ObjSSCC.AtualizaCarro(TextBoxSSCC.Text, TextBoxCarroDestino.Text, "Rec. Peças", TextBoxUser.Text, msgErro)
            If msgErro <> String.Empty Then
                MsgBox("Erro ao gravar quantidade recuperada. Por favor grave novamente." & vbCrLf _
                   & "Se o erro persistir, por favor contacte o suporte técnico." & vbCrLf _
                   & "Detalhes: " & msgErro)
                Exit Sub
            End If

            'Se tudo tiver ok muda a quantidade recuperada do SSCC
            Dim QueryUpdateSSCC As String
            ' The totals come from the text boxes that CellValueChanged keeps in step with the
            ' grid, so they match the rows just written. Unlike the row updates, @User here is
            ' Class_RstGlobais.GlobalUtilizador rather than TextBoxUser.
            QueryUpdateSSCC = "UPDATE [M01_SSCC_Cab]" _
                            & " SET [fltQuantidadeRecuperada] = " & TextBoxQtdRecuperada.Text & "," _
                            & "[fltQtdNaoConforme] = " & TextBoxQtdNConf.Text & "," _
                            & "[fltQtdActual] = " & TextBoxQtdOk.Text & "," _
                            & "[dtmDataRecurepacao] = GETDATE()," _
                            & "[strUserRecuperacao] = @User," _
                            & "[bitRecuperacao] = 0 " _
                            & " WHERE [strIA_00_SSCC] = @SSCC"

            ExecuteQuery(QueryUpdateSSCC, StrErro,
                         New SqlClient.SqlParameter("@User", Class_RstGlobais.GlobalUtilizador),
                         New SqlClient.SqlParameter("@SSCC", TextBoxSSCC.Text))
            ' A failure here is only shown to the user; the alert mail below is still sent.
            If StrErro <> "" Then
                MsgBox("Erro ao gravar quantidade recuperada. Por favor grave novamente." & vbCrLf _
                   & "Se o erro persistir, por favor contacte o suporte técnico." & vbCrLf _
                   & "Detalhes: " & StrErro)
            End If
            StrErro = String.Empty

            Dim Assunto As String = "Orvalia BeTrace - ALERTAS - Quantidade Não Conforme '" & TextBoxSSCC.Text & "'"
            Dim Mensagem As String = "ALERTA : SSCC " & TextBoxSSCC.Text & " recuperado." & vbCrLf _
                                    & "- Quantidade Estampada: " & TextBoxQtdTotal.Text & vbCrLf _
                                    & "- Quantidade Ok: " & TextBoxQtdOk.Text & vbCrLf _
                                    & "- Quantidade Não Conforme: " & TextBoxQtdNConf.Text & vbCrLf _
                                    & "- Quantidade Recuperada: " & TextBoxQtdRecuperada.Text
            Dim AbrirAlerta As Boolean = False
            'Verifica se tem que enviar alerta de mail devido a não conformidades
            If CInt(TextBoxQtdNConf.Text) > 0 Then
                ' The threshold depends on the stamped total: up to 20 needs at least 2
                ' non-conforming, up to 100 needs 10, up to 500 needs 15, and above 500 needs 20.
                ' For example, a total of 80 with 12 non-conforming sets the flag, while 80 with 9
                ' does not.
                If CInt(TextBoxQtdTotal.Text) <= 20 Then
                    If CInt(TextBoxQtdNConf.Text) >= 2 Then
                        AbrirAlerta = True
                    End If
                ElseIf CInt(TextBoxQtdTotal.Text) <= 100 Then
                    If CInt(TextBoxQtdNConf.Text) >= 10 Then
                        AbrirAlerta = True
                    End If
                ElseIf CInt(TextBoxQtdTotal.Text) <= 500 Then
                    If CInt(TextBoxQtdNConf.Text) >= 15 Then
                        AbrirAlerta = True
                    End If
                ElseIf CInt(TextBoxQtdNConf.Text) >= 20 Then
                    AbrirAlerta = True
                End If
            End If
            ' The flag only changes this closing line; the mail below is sent whether it is set or
            ' not.
            Mensagem += vbCrLf & vbCrLf & "- Abrir alerta: " & If(AbrirAlerta = True, "sim", "não")

            EnviaMail(5, Assunto, Mensagem)
        End If

        'Limpar os campos
        TextBoxSSCC.Text = ""
        LimpaSSCC()

    End Sub

    ''' <summary>
    ''' Calls CarregaDadosEnvioMails and then CarregaDestinatariosMail(Perfil) before EnviarMail,
    ''' which takes its To, CC and BCC lists from Class_RstGlobais. It then records an alert of type
    ''' 1 for profile 4 or type 2 for profile 5; other profiles only send the mail. The send error
    ''' is shown after the alert call, so the alert is inserted even when sending failed.
    ''' </summary>
    Private Sub EnviaMail(Perfil As Integer, Assunto As String, Corpo As String)

        Dim StrErro As String = String.Empty

        Obj_EnviaEmails.CarregaDadosEnvioMails()
        Obj_EnviaEmails.CarregaDestinatariosMail(Perfil)
        Obj_EnviaEmails.EnviarMail(Class_RstGlobais.Mail_To, Class_RstGlobais.Mail_CC, Class_RstGlobais.Mail_BCC, Assunto, Corpo, "BE TRACE - ALERTA", StrErro)

        'Se o perfil for 4 : Kit de Consumiveis Vazio
        '                5 : Quantidade NC SSCC Recuperada
        Dim Alerta As New Obj_Alertas
        If Perfil = 4 Then
            Alerta.InsertAlert(1, Assunto, Corpo, 1, Class_RstGlobais.GlobalUtilizador, Class_RstGlobais.MacAddress, Me.Tag)
        ElseIf Perfil = 5 Then
            Alerta.InsertAlert(2, Assunto, Corpo, 1, Class_RstGlobais.GlobalUtilizador, Class_RstGlobais.MacAddress, Me.Tag)
        End If

        If StrErro <> String.Empty Then
            MsgBox(StrErro)
        End If

    End Sub

    Private Sub BtnUp_Click(sender As Object, e As EventArgs) Handles BtnUp.Click
        ' An empty grid leaves before CurrentRow is read.
        If DataGridViewMotivos.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Stops at the first row.
        If DataGridViewMotivos.CurrentRow.Index = 0 Then
            Exit Sub
        Else
            ' Making the Qtd cell of the adjacent row the current cell also moves CurrentRow, which
            ' plus, minus and "Altera Qtd" act on.
            DataGridViewMotivos.CurrentCell = DataGridViewMotivos.Rows(DataGridViewMotivos.CurrentRow.Index - 1).Cells("Qtd")
            Exit Sub
        End If
    End Sub

    Private Sub BtnDown_Click(sender As Object, e As EventArgs) Handles BtnDown.Click
        Dim RowCount As Integer = DataGridViewMotivos.Rows.Count

        Try
            ' Stops at the last row. The Try absorbs the case where CurrentRow is Nothing, such as
            ' an empty grid.
            If DataGridViewMotivos.CurrentRow.Index = RowCount - 1 Then
                Exit Sub
            Else
                DataGridViewMotivos.CurrentCell = DataGridViewMotivos.Rows(DataGridViewMotivos.CurrentRow.Index + 1).Cells("Qtd")
                Exit Sub
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Moves one unit from the row's non-conforming count to its recovered count, only while
    ''' non-conforming is above 0, so Qtd + QtdNaoConf stays as loaded; for example, QtdNaoConf 5
    ''' and Qtd 0 become 4 and 1. Each cell change raises CellValueChanged, which refreshes the
    ''' totals.
    ''' </summary>
    Private Sub BtnPlus_Click(sender As Object, e As EventArgs) Handles BtnPlus.Click
        If DataGridViewMotivos.CurrentRow Is Nothing Then
            Exit Sub
        End If
        If DataGridViewMotivos.Rows(DataGridViewMotivos.CurrentRow.Index).Cells("QtdNaoConf").Value > 0 Then
            DataGridViewMotivos.Rows(DataGridViewMotivos.CurrentRow.Index).Cells("Qtd").Value += 1
            DataGridViewMotivos.Rows(DataGridViewMotivos.CurrentRow.Index).Cells("QtdNaoConf").Value -= 1
        End If
    End Sub

    ''' <summary>
    ''' This is the reverse of BtnPlus_Click: one unit goes back from Qtd to QtdNaoConf, and nothing
    ''' happens while Qtd is 0.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles BtnLess.Click
        If DataGridViewMotivos.CurrentRow Is Nothing Then
            Exit Sub
        End If
        If DataGridViewMotivos.Rows(DataGridViewMotivos.CurrentRow.Index).Cells("Qtd").Value = 0 Then
        Else
            DataGridViewMotivos.Rows(DataGridViewMotivos.CurrentRow.Index).Cells("Qtd").Value -= 1
            DataGridViewMotivos.Rows(DataGridViewMotivos.CurrentRow.Index).Cells("QtdNaoConf").Value += 1
        End If
    End Sub

    ''' <summary>
    ''' On any cell change, rebuilds the header totals from every row: recovered is the sum of Qtd,
    ''' non-conforming is the sum of QtdNaoConf, and OK is the stamped total minus non-conforming.
    ''' For example, a total of 100 with rows at QtdNaoConf 3 and 2 gives 5 non-conforming and 95
    ''' OK.
    ''' </summary>
    Private Sub DataGridViewMotivos_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewMotivos.CellValueChanged
        If e.RowIndex >= 0 Then
            ' Conversion errors are absorbed, so any box not yet assigned when the error occurs
            ' keeps its old value.
            Try
                Dim Qtd As Integer = DataGridViewMotivos.Rows(e.RowIndex).Cells("Qtd").Value

                Dim MaxRows As Integer = DataGridViewMotivos.RowCount - 1
                Dim QtdRecuperada As Integer = 0
                Dim QtdNConf As Integer = 0
                For X = 0 To MaxRows
                    Dim QtdLinha As Integer = DataGridViewMotivos.Rows(X).Cells("Qtd").Value
                    Dim QtdNC As Integer = DataGridViewMotivos.Rows(X).Cells("QtdNaoConf").Value
                    QtdRecuperada += QtdLinha
                    QtdNConf += QtdNC
                Next
                TextBoxQtdRecuperada.Text = QtdRecuperada
                TextBoxQtdNConf.Text = QtdNConf
                TextBoxQtdOk.Text = CInt(TextBoxQtdTotal.Text) - QtdNConf

            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub TextBoxSSCC_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxSSCC.KeyDown

        ' Only Enter triggers a load, and the text must start with "3" followed by
        ' Class_RstGlobais.CodPaisEAN. Text longer than 18 characters is cut to its last 18, e.g.
        ' 20 characters keep characters 3 to 20, and is checked the same way. Shorter text is
        ' rejected.
        If e.KeyCode = Keys.Enter Then
            If TextBoxSSCC.Text.Length = 18 Then
                If TextBoxSSCC.Text.StartsWith("3" & Class_RstGlobais.CodPaisEAN) Then
                    CarregaSSCC()
                Else
                    MsgBox("Erro ao ler SSCC.", MsgBoxStyle.Exclamation, "Be-Trace")
                End If
            ElseIf TextBoxSSCC.Text.Length > 18 Then
                Dim StrTag As String = Strings.Right(TextBoxSSCC.Text, 18)
                If StrTag.StartsWith("3" & Class_RstGlobais.CodPaisEAN) Then
                    TextBoxSSCC.Text = StrTag
                    CarregaSSCC()
                Else
                    MsgBox("Erro ao ler SSCC.", MsgBoxStyle.Exclamation, "Be-Trace")
                End If
            Else
                MsgBox("SSCC inválido.", MsgBoxStyle.Exclamation, "Be-Trace")
            End If
        End If

    End Sub

    ''' <summary>
    ''' The box is emptied before the keypad opens and filled only when the keypad reports valid, so
    ''' a cancelled entry leaves it empty, which is what the retry loop in BtnSave_Click checks.
    ''' </summary>
    Private Sub TextBoxUser_Click(sender As Object, e As EventArgs) Handles TextBoxUser.Click
        TextBoxUser.Text = ""
        Dim Keyboard As New FormRst3TecladoUser
        Keyboard.LabelPergunta.Text = "Introduza o código de utilizador"
        Keyboard.ShowDialog()
        If Keyboard.valid = True Then
            TextBoxUser.Text = Keyboard.user
            TextBoxCarro.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Clicking the SSCC box starts a new scan by clearing the code and everything loaded for it.
    ''' </summary>
    Private Sub TextBoxSSCC_Click(sender As Object, e As EventArgs) Handles TextBoxSSCC.Click
        TextBoxSSCC.Text = ""
        LimpaSSCC()
    End Sub

    Private Sub TextBoxCarroDestino_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxCarroDestino.MouseClick
        Dim Teclado As New BETRACEDLL.FormRst3TecladoNumerico
        With Teclado
            .lblResultado.Text = "0"
            .ShowDialog()
        End With

        Try
            ' The keypad result must convert to an integer, and anything else becomes "0", which
            ' BtnSave_Click treats as no cart chosen. A value such as "007" is stored as 7.
            TextBoxCarroDestino.Text = CInt(Teclado.lblResultado.Text)
        Catch ex As Exception
            TextBoxCarroDestino.Text = "0"
        End Try
    End Sub

    Private Sub TextBoxCarroDestino_Leave(sender As Object, e As EventArgs) Handles TextBoxCarroDestino.Leave
        Try
            ' Conv serves only as the integer check; text that fails it is replaced with "0" when
            ' focus leaves.
            Dim Conv As Integer = CInt(TextBoxCarroDestino.Text)
        Catch ex As Exception
            TextBoxCarroDestino.Text = "0"
        End Try
    End Sub

    Private Sub DataGridViewMotivos_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridViewMotivos.CellMouseClick
        ' Any cell click, header included, opens the keypad. A header click passes -1, the row
        ' lookup then fails inside the Try of alteraQtdRecuperada, and nothing changes.
        alteraQtdRecuperada(e.RowIndex)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If DataGridViewMotivos.CurrentRow Is Nothing Then
            Exit Sub
        End If
        alteraQtdRecuperada(DataGridViewMotivos.CurrentRow.Index)
    End Sub

    ''' <summary>
    ''' Sets the row's recovered count to the keypad value, capped at the row's Qtd + QtdNaoConf,
    ''' and gives the rest back to non-conforming so the sum is kept. For example, Qtd 1 and
    ''' QtdNaoConf 4 with 3 entered gives Qtd 3 and QtdNaoConf 2, while entering 6 shows the limit 5
    ''' and changes nothing.
    ''' </summary>
    Private Sub alteraQtdRecuperada(RowIndex As Integer)
        Dim Teclado As New BETRACEDLL.FormRst3TecladoNumerico
        With Teclado
            .lblResultado.Text = "0"
            .ShowDialog()
        End With

        Try
            Dim QtdChange As Integer = 0
            Dim QtdRecuperada As Integer = DataGridViewMotivos.Rows(RowIndex).Cells("Qtd").Value
            Dim QtdNConf As Integer = DataGridViewMotivos.Rows(RowIndex).Cells("QtdNaoConf").Value
            Try
                ' Input that does not convert to an integer leaves the row untouched.
                QtdChange = CInt(Teclado.lblResultado.Text)
            Catch ex As Exception
                MsgBox("Quantidade inválida.")
                Exit Sub
            End Try

            If QtdChange > (QtdNConf + QtdRecuperada) Then
                MsgBox("Quantidade recuperada não pode ser maior do que a Qtd não Conforme." & vbCrLf & "Quantidade não Conforme: " & QtdNConf + QtdRecuperada)
            Else
                DataGridViewMotivos.Rows(RowIndex).Cells("Qtd").Value = QtdChange
                DataGridViewMotivos.Rows(RowIndex).Cells("QtdNaoConf").Value = QtdNConf + QtdRecuperada - QtdChange
            End If

        Catch ex As Exception

        End Try

    End Sub
End Class

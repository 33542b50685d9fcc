' Saves the drawing record for the selected article, client reference and background colour, and
' handles the size grid of that drawing. The save button validates the form, warns about
' duplicated or unmatched client references, and then picks one of three writes. It can insert a
' new reference, insert a base drawing, or update the drawing under the highest existing
' client-article id. Helper functions query T03_Desenhos through the shared `conexao` connection
' string. The size-grid click deletes an ERP article, then its configuration rows, then the local
' sub-article row, and each step runs only if the one before it succeeded.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Eticadata.Movs
Imports Eticadata.Tables
Imports Eticadata.Generics
Imports BETRACEDLL
Imports BETRACEDLL.Class_RstGlobais
Imports Eticadata.ERP

Partial Public Class FormRst3Pecas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs every check before any write, so a cancelled prompt or a failed check leaves the
    ''' database untouched.
    ''' </summary>
    Private Sub Button12_Click_1(sender As Object, e As EventArgs) Handles Button12.Click

        ' Checks run in order and the first failure shows its message and exits, so only one
        ' missing field is reported per click.
        If TextBoxQtdPecasHora.Text = "" Then
            MsgBox("Insira P.F. a Quantidade de Peças Hora", MsgBoxStyle.Information, "Be-Trace")
            Exit Sub
        ElseIf IsNumeric(TextBoxQtdPecasHora.Text) AndAlso CDbl(TextBoxQtdPecasHora.Text) = 0 Then
            MsgBox("Insira P.F. a Quantidade de Peças Hora", MsgBoxStyle.Information, "Be-Trace")
            Exit Sub
        ElseIf LabelCodCliente.Text = "" Then
            MsgBox("Por Favor Selecione um Artigo com Cliente!", MsgBoxStyle.Information, "Be-Trace")
            Exit Sub
        ElseIf ComboBox_ArtigoCodigo.Text = "" Then
            MsgBox("Por Favor Selecione um Artigo !", MsgBoxStyle.Information, "Be-Trace")
            Exit Sub
        ElseIf ComboBoxCodDesenho.Text = "" Then
            MsgBox("Por Favor Selecione o Desenho!", MsgBoxStyle.Information, "Be-Trace")
            Exit Sub
        ElseIf TextBoxTempEstufa.Text = "" Then
            MsgBox("Por Favor Selecione a Temperatura da Estufa!", MsgBoxStyle.Information, "Be-Trace")
            Exit Sub
        ElseIf TextBoxVelocidadeEstufa.Text = "" Then
            MsgBox("Por Favor Selecione a Velocidadea da Estufa!", MsgBoxStyle.Information, "Be-Trace")
            Exit Sub
        ElseIf ComboBoxRefCli.Text = "" Then
            MsgBox("Por Favor Selecione a Referência do Cliente!", MsgBoxStyle.Information, "Be-Trace")
            Exit Sub
        End If

        ' Text such as "abc", or a number outside the Integer range, raises here and exits with
        ' one combined message, so the later CInt/CDbl calls never see unconvertible text.
        Try
            ' These conversions only prove the texts fit their types. The values are discarded and
            ' the texts are converted again at each call.
            Dim qtdPecasHora As Integer = CInt(TextBoxQtdPecasHora.Text)
            Dim tempEstufa As Double = CDbl(TextBoxTempEstufa.Text)
            Dim velocidadeEstufa As Integer = CInt(TextBoxVelocidadeEstufa.Text)
        Catch ex As Exception
            MsgBox("Erro ao validar quantidade de peças/hora, temperatura ou velocidade da estufa." & vbNewLine & "Erro: " & ex.Message, vbCritical, "Be Trace")
            Exit Sub
        End Try

        ' Filled by the persistence calls below. It is read at the end and also right after one of
        ' the insert branches.
        Dim msg_erro As String = String.Empty

        Dim cls_Pecas As New Obj_Pecas

        ' Validar se já existe a referência noutro artigo
        Dim listaArtigosComMesmaRef As New List(Of String)
        ' The function fills the list with the other articles that already use this client
        ' reference. If it returns True but leaves the list empty, the prompt shows only "Deseja
        ' continuar?".
        If cls_Pecas.RefereciaNoutroArtigo(ComboBox_ArtigoCodigo.Text, ComboBoxRefCli.Text, listaArtigosComMesmaRef) Then
            Dim artigo As String = ComboBox_ArtigoCodigo.Text
            Dim msgReferenciaJaExiste As String = ""
            If listaArtigosComMesmaRef.Count > 0 Then
                If listaArtigosComMesmaRef.Count = 1 Then
                    msgReferenciaJaExiste = "A referência " & ComboBoxRefCli.Text & " já existe no artigo: " & vbNewLine
                Else
                    msgReferenciaJaExiste = "A referência " & ComboBoxRefCli.Text & " já existe nos artigos: " & vbNewLine
                End If

                For Each artigoComMesmaRef As String In listaArtigosComMesmaRef
                    msgReferenciaJaExiste &= "- " & artigoComMesmaRef & vbNewLine
                Next
            End If
            ' Any answer other than Yes aborts before anything is written.
            If MsgBox(msgReferenciaJaExiste & vbNewLine & "Deseja continuar?", vbYesNo, "Be Trace") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        Dim listaReferenciasExistentes As New List(Of String)
        ' Handles the case where the article already has references. The scan builds the message
        ' and stops at the first exact match. With existing {A, B} and reference B, the message
        ' lists A, then the match is found, and no prompt appears.
        If cls_Pecas.VerificaReferenciasArtigo(ComboBox_ArtigoCodigo.Text, listaReferenciasExistentes) Then
            ' Já existem referências para este artigo, mas não existe a referência definida.
            ' Lançar a mensagem a preguntar se quer continuar.
            Dim referencia As String = ComboBoxRefCli.Text
            Dim referenciaCorresponde As Boolean = False
            Dim msgReferenciaNaoCorresponde As String = ""
            If listaReferenciasExistentes.Count > 0 Then
                If listaReferenciasExistentes.Count = 1 Then
                    msgReferenciaNaoCorresponde = "A referência " & referencia & " não corresponde a nenhuma das referências existentes." & vbNewLine & "A referência existente para este artigo é:" & vbNewLine
                Else
                    msgReferenciaNaoCorresponde = "A referência " & referencia & " não corresponde a nenhuma das referências existentes." & vbNewLine & "As referências existentes para este artigo são:" & vbNewLine
                End If

                For Each referenciaExistente As String In listaReferenciasExistentes
                    If referencia = referenciaExistente Then
                        referenciaCorresponde = True
                        Exit For
                    End If
                    msgReferenciaNaoCorresponde &= "- " & referenciaExistente & vbNewLine
                Next
            End If

            ' AndAlso means the dialog is only shown when no existing reference matched.
            If Not referenciaCorresponde AndAlso MsgBox(msgReferenciaNaoCorresponde & vbNewLine & "Deseja continuar?", vbYesNo, "Be Trace") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If


        ' A checked box means the user is entering a new reference, so it is always inserted as a
        ' new reference row, with no existence lookup.
        If CheckBox2.Checked = True Then
            cls_Pecas.InsereNovaRefDesenho(LabelCodCliente.Text, ComboBoxCodDesenho.Text, TextBoxDescDesenho.Text, TextBoxLarguraAmo.Text, TextBoxAlturaAmo.Text, TextBoxObsDesenho.Text, CInt(TextBoxQtdPecasHora.Text), CDbl(TextBoxTempEstufa.Text), CInt(TextBoxVelocidadeEstufa.Text), ComboBoxRefCli.Text, GetAbrevCor(ComboBoxCorFundo.Text), LabelRstCodDesenho.Text, msg_erro)
            ' Unchecking raises CheckBox2_CheckedChanged, which locks the drawing fields again
            ' before the reload.
            CheckBox2.Checked = False
            CarregaDesenhoByRef()
        Else
            Dim IntIdArtigoCliente As Integer = 0

            ' Inserts a base drawing only when none of the three lookups in VerificaDesenhoExiste
            ' finds a row. That function may also rewrite the colour of a legacy row as a side
            ' effect.
            If Not VerificaDesenhoExiste() Then
                cls_Pecas.InsereDesenho(LabelCodCliente.Text, ComboBoxCodDesenho.Text, TextBoxDescDesenho.Text, TextBoxLarguraAmo.Text, TextBoxAlturaAmo.Text, TextBoxObsDesenho.Text, CInt(TextBoxQtdPecasHora.Text), GetAbrevCor(ComboBoxCorFundo.Text), "", msg_erro)
            End If

            Dim id_RefClientelist As New List(Of String)
            Dim refCorrespodente As Boolean = False
            ' Returns the highest client-article id for client, drawing and colour, or 0 when
            ' there is none. It also collects every non-null reference stored for that
            ' combination.
            Dim idArtigoClienteExistente As Integer = ValidaIdArtCliente(id_RefClientelist)
            For Each RefCli As String In id_RefClientelist
                If RefCli = ComboBoxRefCli.Text Then
                    refCorrespodente = True
                End If
            Next
            ' With no id and no references, a base drawing is inserted. Execution then continues
            ' to the id lookup and update below, so this branch still ends in ActualizaDesenho.
            If idArtigoClienteExistente = 0 AndAlso id_RefClientelist.Count = 0 Then
                cls_Pecas.InsereDesenho(LabelCodCliente.Text, ComboBoxCodDesenho.Text, TextBoxDescDesenho.Text, TextBoxLarguraAmo.Text, TextBoxAlturaAmo.Text, TextBoxObsDesenho.Text, CInt(TextBoxQtdPecasHora.Text), GetAbrevCor(ComboBoxCorFundo.Text), "", msg_erro)
            ElseIf Not refCorrespodente And id_RefClientelist.Count <> 0 Then
                cls_Pecas.InsereNovaRefDesenho(LabelCodCliente.Text, ComboBoxCodDesenho.Text, TextBoxDescDesenho.Text, TextBoxLarguraAmo.Text, TextBoxAlturaAmo.Text, TextBoxObsDesenho.Text, CInt(TextBoxQtdPecasHora.Text), CDbl(TextBoxTempEstufa.Text), CInt(TextBoxVelocidadeEstufa.Text), ComboBoxRefCli.Text, GetAbrevCor(ComboBoxCorFundo.Text), LabelRstCodDesenho.Text, msg_erro)
                If msg_erro <> "" Then
                    MsgBox(msg_erro)
                    Exit Sub
                End If
                BloqueiaDesenho()
                CarregaListagemTamanhos()
                CarregaListaTamanhos()
                CarregaReferencias()
                Exit Sub
            End If

            ' Update path, reached when the chosen reference already exists, or after the insert
            ' in the first branch above.
            Dim conn As New SqlConnection(conexao)
            Try
                conn.Open()
                Dim comm1 As New SqlCommand
                comm1.Connection = conn


                ' Same aggregate as in ValidaIdArtCliente. It is recomputed because the insert
                ' above may have added a row.
                comm1.CommandText = "SELECT MAX([IntIdArtigoCliente]) AS 'Id' FROM [T03_Desenhos] WHERE [StrCodCliente] = @codCliente AND [StrCodDesenho] = @codDesenho AND [StrCodCor] = @codCor"
                comm1.Parameters.AddWithValue("@codCliente", LabelCodCliente.Text)
                comm1.Parameters.AddWithValue("@codDesenho", ComboBoxCodDesenho.Text)
                comm1.Parameters.AddWithValue("@codCor", If(GetAbrevCor(ComboBoxCorFundo.Text), ""))
                Dim reader_id As SqlDataReader = comm1.ExecuteReader()
                reader_id.Read()
                Try
                    ' MAX over zero rows yields one row with NULL, and CInt on DBNull throws. Here
                    ' the fallback is 1, whereas ValidaIdArtCliente falls back to 0 for the same
                    ' case.
                    IntIdArtigoCliente = CInt(reader_id("Id"))
                Catch ex As Exception
                    IntIdArtigoCliente = 1
                End Try
                reader_id.Close()
            Catch ex As Exception
                ' The error is only recorded. ActualizaDesenho still runs, with IntIdArtigoCliente
                ' still 0 if the query never ran.
                msg_erro = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
            Finally
                conn.Close()
            End Try
            cls_Pecas.ActualizaDesenho(LabelCodCliente.Text, ComboBoxCodDesenho.Text, TextBoxDescDesenho.Text, TextBoxLarguraAmo.Text, TextBoxAlturaAmo.Text, CInt(TextBoxQtdPecasHora.Text), TextBoxObsDesenho.Text, False, True, CDbl(TextBoxTempEstufa.Text), CInt(TextBoxVelocidadeEstufa.Text), IntIdArtigoCliente, ComboBoxRefCli.Text, GetAbrevCor(ComboBoxCorFundo.Text), LabelRstCodDesenho.Text, msg_erro)
        End If



        ' Shared tail for the new-reference and update paths: report any error, then lock the
        ' fields and reload the size lists and references.
        If msg_erro <> "" Then
            MsgBox(msg_erro, vbCritical, "Be-Trace")
        End If
        BloqueiaDesenho()
        CarregaListagemTamanhos()
        CarregaListaTamanhos()
        CarregaReferencias()
    End Sub

    ''' <summary>
    ''' Looks for the drawing in three tiers and stops at the first hit. First it tries the exact
    ''' colour and reference, then colour '00' with the same reference, then colour '00' with no
    ''' reference. Any exception counts as "not found".
    ''' </summary>
    Private Function VerificaDesenhoExiste() As Boolean
        Dim resultado = False
        Dim conn As New SqlConnection(conexao)
        Try
            conn.Open()
            Dim comm1 As New SqlCommand With {
                .Connection = conn,
                .CommandText = "SELECT * FROM [T03_Desenhos] WHERE [StrCodCliente] = @codCliente AND [StrCodDesenho] = @codDesenho AND [StrCodArtigoCliente] = @refCliente AND [StrCodCor] = @codCor"
            }
            comm1.Parameters.AddWithValue("@codCliente", LabelCodCliente.Text)
            comm1.Parameters.AddWithValue("@codDesenho", ComboBoxCodDesenho.Text)
            comm1.Parameters.AddWithValue("@refCliente", ComboBoxRefCli.Text)
            ' If GetAbrevCor returns Nothing, an empty string is sent instead, so the parameter
            ' always has a value.
            comm1.Parameters.AddWithValue("@codCor", If(GetAbrevCor(ComboBoxCorFundo.Text), ""))
            Dim reader_LinhaDes As SqlDataReader = comm1.ExecuteReader()

            ' Only whether a row exists matters. Closing the connection in Finally also ends this
            ' reader.
            If reader_LinhaDes.HasRows = True Then
                resultado = True
            Else
                resultado = False
            End If
        Catch ex As Exception
            ' Treating a failure as "not found" makes the caller insert a base drawing.
            resultado = False
        Finally
            conn.Close()
        End Try

        If resultado = False Then
            ' Pesquisar os desenhos anteriores com a cor 00
            Try
                ' A closed SqlConnection can be reopened, so the same object serves all three
                ' tiers.
                conn.Open()
                Dim comm1 As New SqlCommand With {
                    .Connection = conn,
                    .CommandText = "SELECT * FROM [T03_Desenhos] WHERE [StrCodCliente] = @codCliente AND [StrCodDesenho] = @codDesenho AND [StrCodArtigoCliente] = @refCliente AND [StrCodCor] = '00'"
                }
                comm1.Parameters.AddWithValue("@codCliente", LabelCodCliente.Text)
                comm1.Parameters.AddWithValue("@codDesenho", ComboBoxCodDesenho.Text)
                comm1.Parameters.AddWithValue("@refCliente", ComboBoxRefCli.Text)
                Dim reader_LinhaDes As SqlDataReader = comm1.ExecuteReader()

                If reader_LinhaDes.HasRows = True Then
                    resultado = True
                Else
                    resultado = False
                End If
            Catch ex As Exception
                resultado = False
            Finally
                conn.Close()
            End Try
        End If

        ' Last tier: older drawings saved with colour '00' and no client reference.
        If resultado = False Then
            ' Pesquisar os desenhos anteriores com a cor 00 3 sem referencia
            Try
                conn.Open()
                Dim comm1 As New SqlCommand With {
                    .Connection = conn,
                    .CommandText = "SELECT * FROM [T03_Desenhos] WHERE [StrCodCliente] = @codCliente AND [StrCodDesenho] = @codDesenho AND [StrCodArtigoCliente] IS NULL AND [StrCodCor] = '00'"
                }
                comm1.Parameters.AddWithValue("@codCliente", LabelCodCliente.Text)
                comm1.Parameters.AddWithValue("@codDesenho", ComboBoxCodDesenho.Text)
                Dim reader_LinhaDes As SqlDataReader = comm1.ExecuteReader()

                If reader_LinhaDes.HasRows = True Then
                    resultado = True
                    Dim cls_Pecas As New Obj_Pecas
                    ' A hit here passes the current colour to ActualizaCorDesenho before returning
                    ' True, so the caller does not insert a duplicate drawing.
                    cls_Pecas.ActualizaCorDesenho(LabelCodCliente.Text, ComboBoxCodDesenho.Text, GetAbrevCor(ComboBoxCorFundo.Text), "")
                Else
                    resultado = False
                End If
            Catch ex As Exception
                resultado = False
            Finally
                conn.Close()
            End Try
        End If

        Return resultado
    End Function

    ''' <summary>
    ''' Runs two queries on one command object. The highest id is the return value, and the
    ''' references are added to the list passed ByRef. Each query swallows its own errors, so a
    ''' failure gives 0 or a shorter list.
    ''' </summary>
    Private Function ValidaIdArtCliente(ByRef RefCliente As List(Of String)) As Integer
        Dim resultado As Integer = 0
        Dim conn As New SqlConnection(conexao)
        Dim comm1 As New SqlCommand

        Try
            conn.Open()
            comm1.Connection = conn


            comm1.CommandText = "SELECT MAX([IntIdArtigoCliente]) AS 'Id' FROM [T03_Desenhos] WHERE [StrCodCliente] = @codCliente AND [StrCodDesenho] = @codDesenho AND [StrCodCor] = @codCor"
            ' The command is reused by the second query. Clearing here and again below keeps each
            ' query to one set of parameters.
            comm1.Parameters.Clear()
            comm1.Parameters.AddWithValue("@codCliente", LabelCodCliente.Text)
            comm1.Parameters.AddWithValue("@codDesenho", ComboBoxCodDesenho.Text)
            comm1.Parameters.AddWithValue("@codCor", If(GetAbrevCor(ComboBoxCorFundo.Text), ""))
            Dim reader_id As SqlDataReader = comm1.ExecuteReader()
            reader_id.Read()
            Try
                ' A NULL MAX, meaning no matching rows, makes CInt throw and the result 0, which
                ' the caller reads as "no drawing yet".
                resultado = CInt(reader_id("Id"))
            Catch ex As Exception
                resultado = 0
            End Try
            reader_id.Close()
        Catch ex As Exception

        Finally
            conn.Close()
        End Try

        ' Runs even when the first query failed, so the list can be filled while the returned id
        ' is 0.
        Try
            conn.Open()
            comm1.Connection = conn

            comm1.CommandText = "SELECT [StrCodArtigoCliente] FROM [T03_Desenhos] WHERE [StrCodCliente] = @codCliente AND [StrCodDesenho] = @codDesenho AND [StrCodCor] = @codCor"
            comm1.Parameters.Clear()
            comm1.Parameters.AddWithValue("@codCliente", LabelCodCliente.Text)
            comm1.Parameters.AddWithValue("@codDesenho", ComboBoxCodDesenho.Text)
            comm1.Parameters.AddWithValue("@codCor", If(GetAbrevCor(ComboBoxCorFundo.Text), ""))
            Dim reader_id As SqlDataReader = comm1.ExecuteReader()
            While reader_id.Read
                Try
                    ' CStr on a NULL column throws and the row is skipped. Rows "R1", NULL, "R2"
                    ' give the list {R1, R2}.
                    RefCliente.Add(CStr(reader_id("StrCodArtigoCliente")))
                Catch ex As Exception
                End Try
            End While
            reader_id.Close()
        Catch ex As Exception

        Finally
            conn.Close()
        End Try

        Return resultado
    End Function

    ''' <summary>
    ''' A new drawing code clears the reference fields and unlocks them for editing, then reloads
    ''' the drawing and both size lists.
    ''' </summary>
    Private Sub ComboBoxCodDesenho_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCodDesenho.SelectedIndexChanged
        LimpaDesenhoRef()
        DesbloqueiaDesenho()
        CarregaDesenho()
        CarregaListagemTamanhos()
        CarregaListaTamanhos()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    ''' <summary>
    ''' The list is reloaded from the database each time it opens, so newly created articles appear
    ''' without reopening the form.
    ''' </summary>
    Private Sub ComboBox_ArtigoCodigo_DropDown(sender As Object, e As EventArgs) Handles ComboBox_ArtigoCodigo.DropDown
        CarregaListaArtigos()
    End Sub

    ''' <summary>
    ''' Colours are reloaded on every open, like the article list.
    ''' </summary>
    Private Sub ComboBoxCorFundo_DropDown(sender As Object, e As EventArgs) Handles ComboBoxCorFundo.DropDown
        CarregaCores()
    End Sub

    ''' <summary>
    ''' Size types are reloaded on every open as well.
    ''' </summary>
    Private Sub ComboBoxTpTamanhos_DropDown(sender As Object, e As EventArgs) Handles ComboBoxTpTamanhos.DropDown
        CarregaTpTamanhos()
    End Sub

    ''' <summary>
    ''' The checkbox toggles editing of the drawing fields.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked Then
            DesbloqueiaDesenho()
        Else
            BloqueiaDesenho()
        End If
    End Sub

    Private Sub ComboBoxRefCli_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRefCli.SelectedIndexChanged
        ' Reacts only while the combo has focus. A selection change made from code while focus is
        ' elsewhere does not reload the drawing.
        If ComboBoxRefCli.Focused Then
            CarregaDesenhoByRef()
            TextBoxObsDesenho.Focus()
            CarregaListagemTamanhos()
            CarregaListaTamanhos()
        End If
    End Sub

    ''' <summary>
    ''' Forces a repaint when the tab is entered.
    ''' </summary>
    Private Sub TabPage2_Enter(sender As Object, e As EventArgs) Handles TabPage2.Enter
        Me.Refresh()
    End Sub

    Private Sub DataGridViewDelTamanhos_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewDelTamanhos.CellClick
        Dim ErroAoEliminar As Boolean = False
        ' Column 4 is the delete column. RowIndex >= 0 ignores clicks on the header row.
        If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 Then
            Dim msg_erro As String = ""
            ' Cell 1 holds the ERP article code and cell 0 holds the local sub-article code.
            Dim EtiCodArtigo As String = CStr(DataGridViewDelTamanhos.Rows(e.RowIndex).Cells(1).Value)
            Dim ArtigoEti = Class_RstGlobais.myEtiApp.Tabelas.Artigos.Find(EtiCodArtigo)
            Try
                Class_RstGlobais.myEtiApp.Tabelas.Artigos.Delete(ArtigoEti)
                ' An empty EtiErrorCode after Delete is taken as success. Only then are the
                ' configuration rows removed.
                If String.IsNullOrEmpty(ArtigoEti.EtiErrorCode) Then

                    ' Builds its connection string from the global server, database and
                    ' credentials rather than from `conexao`.
                    Dim conntamanho As New SqlConnection("Data Source=" & Class_RstGlobais.Server & "; Initial Catalog=" & Class_RstGlobais.BDados & "; user=" & Class_RstGlobais.usersql & "; password=" & Class_RstGlobais.Pass & "")
                    Dim strcoddesenho As String = LabelRstCodDesenho.Text
                    ' The grid line codes are sliced from the end of the article code. For
                    ' "ABC1203", Right(2) gives "03" for the vertical line, and Right(4) = "1203"
                    ' with Left(1) gives "1" for the horizontal line.
                    Dim strCodGrelhaVerLin As String = Microsoft.VisualBasic.Right(CStr(DataGridViewDelTamanhos.Rows(e.RowIndex).Cells(1).Value), 2)
                    Dim strCodGrelhaHorLin As String = Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(CStr(DataGridViewDelTamanhos.Rows(e.RowIndex).Cells(1).Value), 4), 1)
                    Try
                        Dim commtamanho1 As New SqlCommand
                        Dim linhaTamanhos3 As String = "DELETE FROM [Tbl_Gce_ArtigosReferenciasConfiguracao] WHERE [strCodReferencia] = @codReferencia AND [strCodGrelhaHorLin] = @codGrelhaHorLin AND [strCodGrelhaVerLin] = @codGrelhaVerLin"
                        conntamanho.Open()
                        commtamanho1.Connection = conntamanho
                        commtamanho1.CommandText = linhaTamanhos3
                        commtamanho1.Parameters.AddWithValue("@codReferencia", strcoddesenho)
                        commtamanho1.Parameters.AddWithValue("@codGrelhaHorLin", strCodGrelhaHorLin)
                        commtamanho1.Parameters.AddWithValue("@codGrelhaVerLin", strCodGrelhaVerLin)
                        commtamanho1.ExecuteNonQuery()
                    Catch ex As Exception
                        msg_erro = "ERRO: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
                        MsgBox(msg_erro, MsgBoxStyle.Critical, "Be-Trace")
                    Finally
                        conntamanho.Close()
                    End Try

                    ' The reference-level configuration is removed only if the row-level delete
                    ' raised no error.
                    If msg_erro = "" Then
                        Try
                            conntamanho.Open()
                            Dim commtamanho1 As New SqlCommand
                            commtamanho1.Connection = conntamanho
                            ' Removes every configuration row for this drawing reference, not just
                            ' the clicked size.
                            Dim linhaTamanhos4 As String = "DELETE FROM [Tbl_Gce_ReferenciasConfiguracao] WHERE [strCodReferencia] = @codReferencia"
                            commtamanho1.CommandText = linhaTamanhos4
                            commtamanho1.Parameters.AddWithValue("@codReferencia", strcoddesenho)
                            commtamanho1.ExecuteNonQuery()
                        Catch ex As Exception
                        Finally
                            conntamanho.Close()
                        End Try
                    End If

                    Class_RstGlobais.myEtiApp.Tabelas.Artigos.Delete(ArtigoEti)
                Else
                    ' Sets the error flag so the local sub-article row is kept when the ERP
                    ' article was not removed.
                    MsgBox("Erro " & ArtigoEti.EtiErrorDescription & " ao criar o artigo " & ArtigoEti.Codigo & "!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Eticadata")
                    ErroAoEliminar = True
                End If
            Catch ex As Exception
                ErroAoEliminar = True
                MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Eticadata")
            End Try
            ' Removes the local row only after the ERP steps raised no exception and reported no
            ' error code.
            If ErroAoEliminar = False Then
                Dim conn As New SqlConnection(conexao)
                Try
                    conn.Open()
                    Dim comm1 As New SqlCommand
                    comm1.Connection = conn
                    ' The equality on StrCodSubArtigo picks the clicked row. The LIKE additionally
                    ' requires it to start with the piece code, and BitEliminado IS NULL limits
                    ' the delete to rows not already flagged.
                    Dim linha As String = "DELETE FROM [T99_0204_SubArtTam] WHERE [StrCodSubArtigo] Like @codPeca + '%' AND [StrCodDesenho] = @codDesenho AND [StrCodArtigoCliente] = @refCliente AND [BitEliminado] IS NULL AND [StrCodSubArtigo] = @codSubArtigo"
                    comm1.CommandText = linha
                    comm1.Parameters.AddWithValue("@codPeca", LabelCodPeca.Text)
                    comm1.Parameters.AddWithValue("@codDesenho", ComboBoxCodDesenho.Text)
                    comm1.Parameters.AddWithValue("@refCliente", ComboBoxRefCli.Text)
                    comm1.Parameters.AddWithValue("@codSubArtigo", Convert.ToString(DataGridViewDelTamanhos.Rows(e.RowIndex).Cells(0).Value))
                    comm1.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
                Finally
                    conn.Close()
                End Try
                ' Reloads the size lists and variants so the grid no longer shows the deleted
                ' size.
                CarregaListagemTamanhos()
                CarregaListaTamanhos()
                CarregaListagemVariantes()
            End If
        End If
    End Sub

End Class

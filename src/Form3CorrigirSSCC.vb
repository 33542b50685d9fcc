' Lets an operator load one SSCC header row from M01_SSCC_Cab by typing a short number, view its
' production data, and correct its quantities, cart and client batch. From the same screen the
' operator can also delete the SSCC, change its piece or size, clear its quantity warning or
' reprint its label. A load pads the typed number, builds the full code and fills the form through
' CarregaSSCC, which leaves LabelSSCC holding the code that every later action works on. Edits are
' tracked by four counters that the TextChanged handlers raise and each load resets, and the save
' writes only the quantities whose counter is above zero. The visibility of LabelExpedido, set
' from the loaded IntIdExpedicao, is the shipped flag that later actions check before they change
' a shipped SSCC.
Imports System.Data.SqlClient
Imports BETRACEDLL
Public Class Form3CorrigirSSCC

    ''' <summary>
    ''' Counts TextChanged events on TextBoxQTDRececionada since the last load. A load sets it back
    ''' to -1 after filling the box, and Button12_Click writes the received quantity only when the
    ''' count is above zero. Example: a load leaves -1, a click that empties the filled box gives 0,
    ''' and typing "1" then "5" gives 1 and 2, so the save runs.
    ''' </summary>
    Dim ControloRec As Integer = -1  'Qtd rececionada
    ''' <summary>
    ''' Same scheme for TextBoxQTDEstampada; Button12_Click writes the stamped quantity only when
    ''' this is above zero.
    ''' </summary>
    Dim ControloEst As Integer = -1  'Qtd Estampada
    ''' <summary>
    ''' Same scheme for TextBoxQTDNConf; CarregaSSCC resets it to -1 after filling the box.
    ''' </summary>
    Dim ControloNConf As Integer = -1  'Qtd Não Conforme
    ''' <summary>
    ''' Same scheme for TextBoxQTDAtual. On save, a count above zero sends the current quantity to
    ''' AtualizaQTDExpedida or AtualizaQTDExpedir, depending on whether the SSCC is shown as
    ''' shipped.
    ''' </summary>
    Dim ControloAtual As Integer = -1

    ''' <summary>
    ''' Holds IntIdExpedicao as text. It is empty when the column is null, when no row loaded, or
    ''' after LimpaCampos, and the load handlers show LabelExpedido only when it is not empty.
    ''' </summary>
    Dim Expedido As String = String.Empty

    ''' <summary>
    ''' Fills ComboBoxCarros with up to 1000 distinct StrCarro values in ascending order, skipping
    ''' those that start with "Maq" (a case-sensitive test). Any failure is swallowed, which leaves
    ''' the combo as far as it got.
    ''' </summary>
    Private Sub CarregaCarros()

        Try

            Dim ConnCarros As New SqlConnection(Class_RstGlobais.conexao)
            ConnCarros.Open()

            Dim querytxtcarros As String = "SELECT DISTINCT top 1000 [StrCarro] FROM [M01_SSCC_Cab] ORDER BY 1 asc"

            Dim commandcarros As New SqlCommand(querytxtcarros, ConnCarros)
            Dim readercarros As SqlDataReader = commandcarros.ExecuteReader()

            ComboBoxCarros.Items.Clear()

            ' Read moves through the rows and, once they run out, NextResult moves to a further
            ' result set if there is one; with this single SELECT the loop ends after the last
            ' row.
            While readercarros.Read = True OrElse readercarros.NextResult = True
                If readercarros.Item("StrCarro").ToString.StartsWith("Maq") = False Then
                    ComboBoxCarros.Items.Add(readercarros.Item("StrCarro"))
                End If
            End While

            ' Both start equal, so Button12_Click can treat any difference between the combo and
            ' TextBoxCarro as a cart change.
            ComboBoxCarros.Text = TextBoxCarro.Text

            ConnCarros.Close()
            readercarros.Close()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Empties the data boxes and Expedido before each load and after a save that changed
    ''' something. LabelSSCC, TextBoxPartida, LabelExpedido and CheckBoxAviso are left as they are,
    ''' so LabelSSCC keeps the last loaded code; Button14_Click relies on this to reload after a
    ''' save. Emptying a filled quantity box fires its TextChanged handler, which is why the loaders
    ''' reset the counters afterwards.
    ''' </summary>
    Private Sub LimpaCampos()

        TextBoxCarro.Text = String.Empty
        TextBoxCodArtigo.Text = String.Empty
        TextBoxDescArt.Text = String.Empty
        TextBoxFimProd.Text = String.Empty
        TextBoxIniProd.Text = String.Empty
        TextBoxLote.Text = String.Empty
        TextBoxPeca.Text = String.Empty
        TextBoxQTDEstampada.Text = String.Empty
        TextBoxQTDRececionada.Text = String.Empty
        TextBoxTamanho.Text = String.Empty
        TextBoxQTDIni.Text = String.Empty
        TextBoxQTDAtual.Text = String.Empty
        CheckBoxEliminada.Checked = False
        TextBoxMotivo.Text = String.Empty
        TextBoxRespEst.Text = String.Empty
        TextBoxRespExp.Text = String.Empty
        TextBoxRespQualidade.Text = String.Empty
        TextBoxUser.Text = String.Empty
        TextBoxRespEntEst.Text = String.Empty
        TextBoxQTDNConf.Text = String.Empty
        Expedido = String.Empty


    End Sub

    ''' <summary>
    ''' Returns BitWarning from the first M03_MovimentosProducao row for the SSCC and shows
    ''' strUserWarning in TextBoxRespAvisoProd. The checkbox and text are cleared first, so a failed
    ''' read does not leave the previous SSCC's values on screen.
    ''' </summary>
    Private Function carregaAviso(ByVal SSCC As String) As Boolean
        CheckBoxAviso.Checked = False
        TextBoxRespAvisoProd.Text = ""
        Dim warning As Boolean = False
        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader
        Try

            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT BitWarning, strUserWarning FROM M03_MovimentosProducao WHERE StrSSCC = @SSCC"
            cmd.Parameters.AddWithValue("@SSCC", SSCC)
            dr = cmd.ExecuteReader()
            dr.Read()
            ' With no matching row, or a null BitWarning, this read throws, and the outer Catch
            ' returns False with an empty user.
            warning = dr("BitWarning")
            Try
                ' A null strUserWarning cannot be assigned to Text; only the user is skipped and
                ' the warning value is kept.
                TextBoxRespAvisoProd.Text = dr("strUserWarning")
            Catch ex As Exception
            End Try
            dr.Close()

        Catch ex As Exception
            warning = False
            TextBoxRespAvisoProd.Text = ""
        Finally
            conn.Close()
            dr = Nothing
            cmd = Nothing
            conn = Nothing
        End Try
        Return warning
    End Function

    ''' <summary>
    ''' Loads the same header fields as CarregaSSCC, but it finds the row by intIdCabSSCC taken from
    ''' the raw text of TextBoxSSCC. It does not read strPartidaCliente, sets the deletion motive
    ''' only for a deleted row and does not refresh the warning. It returns the number of rows read,
    ''' or 0 when the query fails.
    ''' </summary>
    Private Function CarregaSSCCByID() As Integer

        LimpaCampos()
        Dim Rec As Integer = 0
        Try

            Dim connSSCC As New SqlConnection(Class_RstGlobais.conexao)
            connSSCC.Open()

            Dim querytxtSSCC As String = "SELECT [strIA_00_SSCC],[strArtigoCodigo],[strArtigoDescricao],[StrPeça]" &
                ",[StrTamanho],[StrCarro],[strIA_10_Lote],[dtmInicioProducao],[dtmFimProducao],[fltQuantidadeRecepcionada]" &
                ",[fltQuantidadeEstampada],[fltQuantidadeInicial],[fltQtdActual],[strUserRespEstampagem]" &
                ",[strUserRespExpedicao],[strUserRespQualidade],[strUser],[bitEliminado],[strObs]" &
                ",[IntIdExpedicao],[StrUserRespEntEstufa],[fltQtdNaoConforme]" &
                "FROM [M01_SSCC_Cab] WHERE [intIdCabSSCC] = @IdCabSSCC"

            Dim commandSSCC As New SqlCommand(querytxtSSCC, connSSCC)
            commandSSCC.Parameters.AddWithValue("@IdCabSSCC", TextBoxSSCC.Text)
            Dim readerSSCC As SqlDataReader = commandSSCC.ExecuteReader()

            While readerSSCC.Read = True OrElse readerSSCC.NextResult = True

                ' Each column is read in its own Try because assigning a DBNull to Text throws; a
                ' null column leaves that box as LimpaCampos left it, and the other fields still
                ' load.
                Try
                    LabelSSCC.Text = readerSSCC.Item("strIA_00_SSCC")
                Catch ex As Exception

                End Try

                Try
                    TextBoxCodArtigo.Text = readerSSCC.Item("strArtigoCodigo")
                Catch ex As Exception

                End Try

                Try
                    TextBoxDescArt.Text = readerSSCC.Item("strArtigoDescricao")
                Catch ex As Exception

                End Try

                Try
                    TextBoxPeca.Text = readerSSCC.Item("StrPeça")
                Catch ex As Exception

                End Try

                Try
                    TextBoxTamanho.Text = readerSSCC.Item("StrTamanho")
                Catch ex As Exception

                End Try

                Try
                    TextBoxLote.Text = readerSSCC.Item("strIA_10_Lote")
                Catch ex As Exception

                End Try

                Try
                    TextBoxIniProd.Text = readerSSCC.Item("dtmInicioProducao")
                Catch ex As Exception

                End Try

                Try
                    TextBoxFimProd.Text = readerSSCC.Item("dtmFimProducao")
                Catch ex As Exception

                End Try

                Try
                    TextBoxQTDRececionada.Text = readerSSCC.Item("fltQuantidadeRecepcionada")
                    ' The reset comes after the box is filled, so the clearing and this assignment
                    ' do not count as user edits.
                    ControloRec = -1
                Catch ex As Exception

                End Try

                Try
                    TextBoxQTDEstampada.Text = readerSSCC.Item("fltQuantidadeEstampada")
                    ControloEst = -1
                Catch ex As Exception

                End Try

                Try
                    TextBoxCarro.Text = readerSSCC.Item("StrCarro")
                Catch ex As Exception

                End Try

                Try
                    TextBoxQTDIni.Text = readerSSCC.Item("fltQuantidadeInicial")
                Catch ex As Exception

                End Try

                Try
                    TextBoxQTDAtual.Text = readerSSCC.Item("fltQtdActual")
                    ControloAtual = -1
                Catch ex As Exception

                End Try


                Try
                    If readerSSCC.Item("bitEliminado") = True Then
                        CheckBoxEliminada.Checked = True
                        TextBoxMotivo.Text = readerSSCC.Item("strObs")
                    Else
                        CheckBoxEliminada.Checked = False
                    End If
                Catch ex As Exception
                    CheckBoxEliminada.Checked = False
                End Try

                Try
                    TextBoxRespEst.Text = readerSSCC.Item("strUserRespEstampagem")
                Catch ex As Exception

                End Try

                Try
                    TextBoxRespExp.Text = readerSSCC.Item("strUserRespExpedicao")
                Catch ex As Exception

                End Try

                Try
                    TextBoxRespQualidade.Text = readerSSCC.Item("strUserRespQualidade")
                Catch ex As Exception

                End Try

                Try
                    TextBoxUser.Text = readerSSCC.Item("strUser")
                Catch ex As Exception

                End Try

                Try
                    TextBoxRespEntEst.Text = readerSSCC.Item("StrUserRespEntEstufa")
                Catch ex As Exception

                End Try

                Try
                    Expedido = readerSSCC.Item("IntIdExpedicao")
                Catch ex As Exception

                End Try

                Try
                    TextBoxQTDNConf.Text = readerSSCC.Item("fltQtdNaoConforme")
                    ControloNConf -= 1
                Catch ex As Exception

                End Try

                ' Counts the rows read. If several rows match, each one overwrites the boxes and
                ' the last one stays on screen.
                Rec += 1

            End While

            connSSCC.Close()
            readerSSCC.Close()

        Catch ex As Exception

        End Try

        ' The carts are reloaded after TextBoxCarro is filled, so the combo can be set to the
        ' loaded cart.
        CarregaCarros()

        Return Rec

    End Function

    ''' <summary>
    ''' Main loader, used by the load handlers and after save, size, piece and warning actions. It
    ''' clears the form, reads the header row whose strIA_00_SSCC equals the full code, fills each
    ''' box and resets each counter after its box is filled. It then reloads the carts and sets the
    ''' warning checkbox. It returns the number of rows read: 0 when nothing matched or the query
    ''' failed, which the callers use to lock Panel1.
    ''' </summary>
    Private Function CarregaSSCC(ByVal sscc As String) As Integer

        LimpaCampos()
        Dim Rec As Integer = 0
        Try

            Dim connSSCC As New SqlConnection(Class_RstGlobais.conexao)
            connSSCC.Open()

            Dim querytxtSSCC As String = "SELECT [strIA_00_SSCC],[strArtigoCodigo],[strArtigoDescricao],[StrPeça]" &
                ",[StrTamanho],[StrCarro],[strIA_10_Lote],[dtmInicioProducao],[dtmFimProducao],[fltQuantidadeRecepcionada]" &
                ",[fltQuantidadeEstampada],[fltQuantidadeInicial],[fltQtdActual],[strUserRespEstampagem]" &
                ",[strUserRespExpedicao],[strUserRespQualidade],[strUser],[bitEliminado],[strObs]" &
                ",[IntIdExpedicao],[StrUserRespEntEstufa],[fltQtdNaoConforme],[strPartidaCliente]" &
                "FROM [M01_SSCC_Cab] WHERE [strIA_00_SSCC] = @SSCC"

            Dim commandSSCC As New SqlCommand(querytxtSSCC, connSSCC)
            commandSSCC.Parameters.AddWithValue("@SSCC", sscc)
            Dim readerSSCC As SqlDataReader = commandSSCC.ExecuteReader()

            While readerSSCC.Read = True OrElse readerSSCC.NextResult = True

                ' As in CarregaSSCCByID, every column has its own Try, so a null column leaves its
                ' box empty without stopping the rest of the load.
                Try
                    LabelSSCC.Text = readerSSCC.Item("strIA_00_SSCC")
                Catch ex As Exception

                End Try

                Try
                    TextBoxCodArtigo.Text = readerSSCC.Item("strArtigoCodigo")
                Catch ex As Exception

                End Try

                Try
                    TextBoxDescArt.Text = readerSSCC.Item("strArtigoDescricao")
                Catch ex As Exception

                End Try

                Try
                    TextBoxPeca.Text = readerSSCC.Item("StrPeça")
                Catch ex As Exception

                End Try

                Try
                    TextBoxTamanho.Text = readerSSCC.Item("StrTamanho")
                Catch ex As Exception

                End Try

                Try
                    TextBoxLote.Text = readerSSCC.Item("strIA_10_Lote")
                Catch ex As Exception

                End Try

                Try
                    ' Assigning the DateTime to Text converts it with the current culture's date
                    ' format.
                    TextBoxIniProd.Text = readerSSCC.Item("dtmInicioProducao")
                Catch ex As Exception

                End Try

                Try
                    TextBoxFimProd.Text = readerSSCC.Item("dtmFimProducao")
                Catch ex As Exception

                End Try

                Try
                    TextBoxQTDRececionada.Text = readerSSCC.Item("fltQuantidadeRecepcionada")
                    ' Resetting here, after the assignment, discards the TextChanged events from
                    ' LimpaCampos and from this load, so an unchanged value is not saved.
                    ControloRec = -1
                Catch ex As Exception

                End Try

                Try
                    TextBoxQTDEstampada.Text = readerSSCC.Item("fltQuantidadeEstampada")
                    ControloEst = -1
                Catch ex As Exception

                End Try

                Try
                    TextBoxCarro.Text = readerSSCC.Item("StrCarro")
                Catch ex As Exception

                End Try

                Try
                    TextBoxQTDIni.Text = readerSSCC.Item("fltQuantidadeInicial")
                Catch ex As Exception

                End Try

                Try
                    TextBoxQTDAtual.Text = readerSSCC.Item("fltQtdActual")
                    ControloAtual = -1
                Catch ex As Exception

                End Try

                ' A null or unreadable bitEliminado is treated as not deleted.
                Try
                    If readerSSCC.Item("bitEliminado") = True Then
                        CheckBoxEliminada.Checked = True
                    Else
                        CheckBoxEliminada.Checked = False
                    End If
                Catch ex As Exception
                    CheckBoxEliminada.Checked = False
                End Try

                Try
                    ' The motive is loaded whether or not the row is deleted; TextBoxSSCC_KeyDown
                    ' shows it only for a deleted SSCC.
                    TextBoxMotivo.Text = readerSSCC.Item("strObs")
                Catch ex As Exception

                End Try

                Try
                    TextBoxRespEst.Text = readerSSCC.Item("strUserRespEstampagem")
                Catch ex As Exception

                End Try

                Try
                    TextBoxRespExp.Text = readerSSCC.Item("strUserRespExpedicao")
                Catch ex As Exception

                End Try

                Try
                    TextBoxRespQualidade.Text = readerSSCC.Item("strUserRespQualidade")
                Catch ex As Exception

                End Try

                Try
                    TextBoxUser.Text = readerSSCC.Item("strUser")
                Catch ex As Exception

                End Try

                Try
                    TextBoxRespEntEst.Text = readerSSCC.Item("StrUserRespEntEstufa")
                Catch ex As Exception

                End Try

                Try
                    ' A null IntIdExpedicao throws on conversion, so Expedido stays empty and the
                    ' SSCC counts as not shipped.
                    Expedido = readerSSCC.Item("IntIdExpedicao")
                Catch ex As Exception

                End Try

                Try
                    TextBoxQTDNConf.Text = readerSSCC.Item("fltQtdNaoConforme")
                    ' This counter is reset after the assignment just above, so earlier
                    ' TextChanged events, such as the clearing in LimpaCampos, do not count.
                    ControloNConf = -1
                Catch ex As Exception

                End Try

                Try
                    TextBoxPartida.Text = readerSSCC.Item("strPartidaCliente")
                Catch ex As Exception

                End Try

                Rec += 1

            End While

            connSSCC.Close()
            readerSSCC.Close()

        Catch ex As Exception

        End Try

        ' carregaAviso uses LabelSSCC, which holds the code just loaded or, when no row matched,
        ' whatever it held before.
        CarregaCarros()
        CheckBoxAviso.Checked = carregaAviso(LabelSSCC.Text)

        Return Rec

    End Function

    ''' <summary>
    ''' Builds the full code from TextBoxSSCC, loads it and sets which controls can be used from the
    ''' result.
    ''' </summary>
    Private Sub ButtonCarregarSSCC_Click(sender As Object, e As EventArgs) Handles ButtonCarregarSSCC.Click

        Dim sscc As String = TextBoxSSCC.Text
        Dim Len = sscc.Length
        ' Left-pads with zeros to 10 characters: "123" runs the loop 7 times and gives
        ' "0000000123". With 10 or more characters the loop body never runs, and the text is used
        ' as typed.
        For i As Integer = 1 To 10 - Len
            sscc = 0 & sscc
        Next

        ' The full code is "3", then Class_RstGlobais.CodPaisEAN, then
        ' Class_RstGlobais.CodRegCodipor, then the padded number; this must match strIA_00_SSCC
        ' exactly.
        sscc = "3" & Class_RstGlobais.CodPaisEAN & Class_RstGlobais.CodRegCodipor & sscc

        Dim a As Integer = CarregaSSCC(sscc)

        ' Hiding the keypad and clearing the focus label makes the digit buttons do nothing until
        ' a quantity box is clicked again.
        Panel2.Visible = False
        LabelFocus.Text = String.Empty

        ' If a row was found and it is deleted, editing and deleting are locked. If it was found
        ' and not deleted, both are unlocked, and the stamped and non-conforming boxes are enabled
        ' only when a stamped quantity was loaded. If nothing was found, Panel1 is locked.
        If a > 0 Then

            If CheckBoxEliminada.Checked = True Then
                Panel1.Enabled = False
                Button15.Enabled = False
            Else
                Panel1.Enabled = True
                Button15.Enabled = True

                If TextBoxQTDEstampada.Text = "" Then
                    TextBoxQTDEstampada.Enabled = False
                    TextBoxQTDNConf.Enabled = False
                Else
                    TextBoxQTDEstampada.Enabled = True
                    TextBoxQTDNConf.Enabled = True
                End If
            End If
        Else
            Panel1.Enabled = False
            Button15.Enabled = True
        End If

        ' LabelExpedido.Visible is the shipped flag read later by Button12, Button15, Button16 and
        ' Button10.
        If Expedido = String.Empty Then
            LabelExpedido.Visible = False
        Else
            LabelExpedido.Visible = True
        End If


    End Sub

    ''' <summary>
    ''' Makes this box the keypad target, empties it and shows the keypad in Panel2; emptying a
    ''' filled box raises ControloRec through TextChanged.
    ''' </summary>
    Private Sub TextBoxQTDRececionada_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxQTDRececionada.MouseClick
        LabelFocus.Text = "QTDRececionada"
        TextBoxQTDRececionada.Text = String.Empty
        Panel2.Visible = True
    End Sub

    ''' <summary>
    ''' Same as the received-quantity box, for the stamped quantity and ControloEst.
    ''' </summary>
    Private Sub TextBoxQTDEstampada_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxQTDEstampada.MouseClick
        LabelFocus.Text = "QTDEstampada"
        TextBoxQTDEstampada.Text = String.Empty
        Panel2.Visible = True
    End Sub

    ''' <summary>
    ''' Opens the non-conforming quantity dialog with the SSCC, the current quantity and the stamped
    ''' quantity, and passes it the cart from the combo. After OK, it writes the new non-conforming
    ''' quantity, then works out and stores the new current and stamped quantities from the change
    ''' the dialog reports.
    ''' </summary>
    Private Sub TextBoxQTDNConf_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxQTDNConf.MouseClick
        If LabelSSCC.Text <> "" AndAlso TextBoxQTDAtual.Text <> "" Then
            ' CInt needs numeric text in both boxes. The load handlers disable this box when the
            ' stamped quantity is empty, and a click does nothing while the current quantity is
            ' empty.
            Dim frmQtdNConf As New FormRst3QuantidadeNaoConf(LabelSSCC.Text, CInt(TextBoxQTDAtual.Text), CInt(TextBoxQTDEstampada.Text))
            frmQtdNConf.TextBoxCarro.Text = ComboBoxCarros.Text
            ' Read before ShowDialog, so it can be compared with the dialog's value after it
            ' closes to get the change in stamped non-conforming pieces.
            Dim qtdNConError As Integer = frmQtdNConf.qtdNaoConf_Estampada
            Dim qtdNConError2 As Integer = frmQtdNConf.qtdNaoConf_NaoEstampada
            Dim qtd As Integer 'QTD do should have para a qtd nao conforme
            Dim qtd2 As Integer 'QTD do should have para a qtd nao conforme
            Dim nQtd As Integer 'variavel de controlo de QTDs do form2

            frmQtdNConf.ShowDialog()

            ' The dialog's ok flag must be True; otherwise nothing is written and the boxes stay
            ' as they are.
            If frmQtdNConf.ok = True Then
                qtd = 0
                qtd2 = 0
                Dim Obj_RstMov As New Obj_RstMovProducao
                Dim NewQtdNaoConf As Integer = 0
                Try
                    ' Empty or non-numeric dialog text makes CInt throw, so the new quantity
                    ' becomes 0 and the box shows 0.
                    NewQtdNaoConf = CInt(frmQtdNConf.TextBoxQtd.Text)
                Catch ex As Exception
                    TextBoxQTDNConf.Text = 0
                    NewQtdNaoConf = 0
                End Try


                ' The change qtd is computed from the old and new dialog values. When either one
                ' is zero, it is new minus old if old is larger, otherwise the new value. When
                ' neither is zero, it is the absolute difference. Examples: old 0, new 5 gives 5;
                ' old 4, new 0 gives -4; old 4, new 7 gives 3.
                Try
                    If qtdNConError = 0 Or frmQtdNConf.qtdNaoConf_Estampada = 0 Then
                        If qtdNConError > frmQtdNConf.qtdNaoConf_Estampada Then
                            qtd = (frmQtdNConf.qtdNaoConf_Estampada - qtdNConError)
                        Else
                            qtd = frmQtdNConf.qtdNaoConf_Estampada
                        End If
                    Else
                        qtd = Math.Abs(qtdNConError - frmQtdNConf.qtdNaoConf_Estampada)
                    End If
                Catch ex As Exception
                    'erro
                End Try

                Try
                    If qtdNConError2 = 0 Or frmQtdNConf.qtdNaoConf_NaoEstampada = 0 Then
                        If qtdNConError2 > frmQtdNConf.qtdNaoConf_NaoEstampada Then
                            qtd2 = (frmQtdNConf.qtdNaoConf_NaoEstampada - qtdNConError2)
                        Else
                            qtd2 = frmQtdNConf.qtdNaoConf_NaoEstampada
                        End If
                    Else
                        Math.Abs(qtdNConError2 - frmQtdNConf.qtdNaoConf_NaoEstampada)
                    End If
                Catch ex As Exception
                    'erro
                End Try

                Dim err As String = String.Empty

                ' ComboBoxCarros.Text must convert to an integer here. A non-numeric cart is
                ' reported through err below.
                Try
                    Obj_RstMov.ActualizaQtdNaoConforme(LabelSSCC.Text, NewQtdNaoConf, CInt(ComboBoxCarros.Text), Class_RstGlobais.GlobalUtilizador, False, "Saida Estufa", err)
                Catch ex As Exception
                    err = ex.Message
                End Try

                ' If the update reports an error, it is shown and the handler stops before the
                ' current and stamped quantities are touched.
                If err <> "" Then
                    MsgBox(err)
                    Exit Sub
                Else

                    Try
                        nQtd = CInt(TextBoxQTDAtual.Text)

                        Dim fltQTDEstampada As Integer = CInt(TextBoxQTDEstampada.Text)
                        ' The current quantity drops by qtd. Example: current 100 and qtd 5 give
                        ' 95, and the stamped box becomes 95 + 5 = 100. With qtd -4 and a new
                        ' value of 0, current 100 becomes 104 and stamped becomes 104.
                        nQtd = nQtd - qtd


                        TextBoxQTDNConf.Text = NewQtdNaoConf
                        TextBoxQTDAtual.Text = nQtd
                        TextBoxQTDEstampada.Text = nQtd + frmQtdNConf.qtdNaoConf_Estampada
                        ' Both values are read from the boxes just set and written for LabelSSCC.
                        Obj_RstMov.ActualizaQtdAtual(LabelSSCC.Text, nQtd, err)
                        Obj_RstMov.ActualizaQtdEstampada(LabelSSCC.Text, CDbl(TextBoxQTDEstampada.Text), err)
                    Catch ex As Exception

                    End Try

                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Keypad digit: appends "0" to the box named by LabelFocus and does nothing when the focus
    ''' label is empty or unknown. Each append raises that box's counter through TextChanged.
    ''' </summary>
    Private Sub Button0_Click(sender As Object, e As EventArgs) Handles Button0.Click

        Select Case LabelFocus.Text
            Case "QTDRececionada"
                TextBoxQTDRececionada.Text = TextBoxQTDRececionada.Text & "0"
            Case "QTDEstampada"
                TextBoxQTDEstampada.Text = TextBoxQTDEstampada.Text & "0"
            Case "QTDNConforme"
                TextBoxQTDNConf.Text = TextBoxQTDNConf.Text & "0"
            Case "QTDAtual"
                TextBoxQTDAtual.Text = TextBoxQTDAtual.Text & "0"
        End Select

    End Sub

    ''' <summary>
    ''' Same as Button0_Click, with digit "1".
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Select Case LabelFocus.Text
            Case "QTDRececionada"
                TextBoxQTDRececionada.Text = TextBoxQTDRececionada.Text & "1"
            Case "QTDEstampada"
                TextBoxQTDEstampada.Text = TextBoxQTDEstampada.Text & "1"
            Case "QTDNConforme"
                TextBoxQTDNConf.Text = TextBoxQTDNConf.Text & "1"
            Case "QTDAtual"
                TextBoxQTDAtual.Text = TextBoxQTDAtual.Text & "1"
        End Select
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Select Case LabelFocus.Text
            Case "QTDRececionada"
                TextBoxQTDRececionada.Text = TextBoxQTDRececionada.Text & "2"
            Case "QTDEstampada"
                TextBoxQTDEstampada.Text = TextBoxQTDEstampada.Text & "2"
            Case "QTDNConforme"
                TextBoxQTDNConf.Text = TextBoxQTDNConf.Text & "2"
            Case "QTDAtual"
                TextBoxQTDAtual.Text = TextBoxQTDAtual.Text & "2"
        End Select
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Select Case LabelFocus.Text
            Case "QTDRececionada"
                TextBoxQTDRececionada.Text = TextBoxQTDRececionada.Text & "3"
            Case "QTDEstampada"
                TextBoxQTDEstampada.Text = TextBoxQTDEstampada.Text & "3"
            Case "QTDNConforme"
                TextBoxQTDNConf.Text = TextBoxQTDNConf.Text & "3"
            Case "QTDAtual"
                TextBoxQTDAtual.Text = TextBoxQTDAtual.Text & "3"
        End Select
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Select Case LabelFocus.Text
            Case "QTDRececionada"
                TextBoxQTDRececionada.Text = TextBoxQTDRececionada.Text & "4"
            Case "QTDEstampada"
                TextBoxQTDEstampada.Text = TextBoxQTDEstampada.Text & "4"
            Case "QTDNConforme"
                TextBoxQTDNConf.Text = TextBoxQTDNConf.Text & "4"
            Case "QTDAtual"
                TextBoxQTDAtual.Text = TextBoxQTDAtual.Text & "4"
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern, with digit "5"; Button2 to Button9 each append their own digit.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Select Case LabelFocus.Text
            Case "QTDRececionada"
                TextBoxQTDRececionada.Text = TextBoxQTDRececionada.Text & "5"
            Case "QTDEstampada"
                TextBoxQTDEstampada.Text = TextBoxQTDEstampada.Text & "5"
            Case "QTDNConforme"
                TextBoxQTDNConf.Text = TextBoxQTDNConf.Text & "5"
            Case "QTDAtual"
                TextBoxQTDAtual.Text = TextBoxQTDAtual.Text & "5"
        End Select
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Select Case LabelFocus.Text
            Case "QTDRececionada"
                TextBoxQTDRececionada.Text = TextBoxQTDRececionada.Text & "6"
            Case "QTDEstampada"
                TextBoxQTDEstampada.Text = TextBoxQTDEstampada.Text & "6"
            Case "QTDNConforme"
                TextBoxQTDNConf.Text = TextBoxQTDNConf.Text & "6"
            Case "QTDAtual"
                TextBoxQTDAtual.Text = TextBoxQTDAtual.Text & "6"
        End Select
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Select Case LabelFocus.Text
            Case "QTDRececionada"
                TextBoxQTDRececionada.Text = TextBoxQTDRececionada.Text & "7"
            Case "QTDEstampada"
                TextBoxQTDEstampada.Text = TextBoxQTDEstampada.Text & "7"
            Case "QTDNConforme"
                TextBoxQTDNConf.Text = TextBoxQTDNConf.Text & "7"
            Case "QTDAtual"
                TextBoxQTDAtual.Text = TextBoxQTDAtual.Text & "7"
        End Select
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Select Case LabelFocus.Text
            Case "QTDRececionada"
                TextBoxQTDRececionada.Text = TextBoxQTDRececionada.Text & "8"
            Case "QTDEstampada"
                TextBoxQTDEstampada.Text = TextBoxQTDEstampada.Text & "8"
            Case "QTDNConforme"
                TextBoxQTDNConf.Text = TextBoxQTDNConf.Text & "8"
            Case "QTDAtual"
                TextBoxQTDAtual.Text = TextBoxQTDAtual.Text & "8"
        End Select
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Select Case LabelFocus.Text
            Case "QTDRececionada"
                TextBoxQTDRececionada.Text = TextBoxQTDRececionada.Text & "9"
            Case "QTDEstampada"
                TextBoxQTDEstampada.Text = TextBoxQTDEstampada.Text & "9"
            Case "QTDNConforme"
                TextBoxQTDNConf.Text = TextBoxQTDNConf.Text & "9"
            Case "QTDAtual"
                TextBoxQTDAtual.Text = TextBoxQTDAtual.Text & "9"
        End Select
    End Sub

    ''' <summary>
    ''' Keypad backspace. For the received, stamped and current targets, it removes the last
    ''' character only when the box is not empty.
    ''' </summary>
    Private Sub ButtonClean_Click(sender As Object, e As EventArgs) Handles ButtonClean.Click
        Select Case LabelFocus.Text
            Case "QTDRececionada"
                If TextBoxQTDRececionada.Text <> "" Then
                    TextBoxQTDRececionada.Text = TextBoxQTDRececionada.Text.Remove(TextBoxQTDRececionada.Text.Length - 1, 1)
                End If

            Case "QTDEstampada"
                If TextBoxQTDEstampada.Text <> "" Then
                    TextBoxQTDEstampada.Text = TextBoxQTDEstampada.Text.Remove(TextBoxQTDEstampada.Text.Length - 1, 1)
                End If
            Case "QTDNConforme"
                TextBoxCarro.Text = TextBoxCarro.Text.Remove(TextBoxCarro.Text.Length - 1, 1)
            Case "QTDAtual"
                If TextBoxQTDAtual.Text <> "" Then
                    TextBoxQTDAtual.Text = TextBoxQTDAtual.Text.Remove(TextBoxQTDAtual.Text.Length - 1, 1)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Closes the keypad and clears the target, so further digit presses are ignored.
    ''' </summary>
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        LabelFocus.Text = String.Empty
        Panel2.Visible = False
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the same load as ButtonCarregarSSCC.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        ButtonCarregarSSCC_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Saves pending edits for LabelSSCC. Each section runs only when its counter is above zero, or
    ''' when the cart differs, and a successful section adds a line to SaveAlerta. The client batch
    ''' is always written. When any line was added, alert emails and alert records are produced and
    ''' the form is cleared.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click

        Dim err As String = ""
        Dim newRegister As New obj_RstMovSSCC
        Dim alerta As New Obj_Alertas
        ' This header is compared again at the end; the alerts are sent only if a section added
        ' text to it.
        Dim SaveAlerta As String = "ALERTA : SSCC " & LabelSSCC.Text & " Editado: " & vbCrLf

        If LabelExpedido.Visible = True Then
            ' For a shipped SSCC, choosing No or Cancel stops the save before any write.
            If MsgBox("SSCC já expedido, deseja prosseguir?", MsgBoxStyle.YesNoCancel, "Be-Trace") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        ' --------  Altera Qtd Rececionada no cabeçalho  --------- '
        err = ""
        If ControloRec > 0 Then
            newRegister.AtualizaQTDRececionada(LabelSSCC.Text, TextBoxQTDRececionada.Text,
                                               "Modulo: Corrigir SSCC" & vbCrLf &
                                               "User: " & Class_RstGlobais.GlobalUtilizador & vbCrLf &
                                               "Data: " & Date.Now,
                                               err)

            If err = "" Then
                MsgBox("Alterou quantidade rececionada com sucesso")
                ' The alert records both the initial quantity and the new received quantity.
                SaveAlerta = SaveAlerta & "- Quantidade Rececionada Inicial: " & TextBoxQTDIni.Text & vbCrLf &
                             "- Quantidade Rececionada: " & TextBoxQTDRececionada.Text & vbCrLf
            Else
                MsgBox(err)
            End If

        End If

        ' --------  Altera Qtd Estampada no cabeçalho  --------- '
        err = ""
        If ControloEst > 0 Then
            ' Defaults to Yes, so an SSCC that has not been shipped skips the second confirmation.
            Dim res2 As MsgBoxResult = MsgBoxResult.Yes

            If LabelExpedido.Visible = True Then
                res2 = MsgBox("Artigo já expedido, tem a certeza que pretende alterar a quantidade estampada?", MsgBoxStyle.YesNo, "Be-Trace")
            End If

            If res2 = MsgBoxResult.Yes Then
                newRegister.AtualizaQTDEstampada(LabelSSCC.Text, TextBoxQTDEstampada.Text,
                                               "Modulo: Corrigir SSCC" & vbCrLf &
                                               "User: " & Class_RstGlobais.GlobalUtilizador & vbCrLf &
                                               "Data: " & Date.Now,
                                               err)

                If err = "" Then
                    MsgBox("Alterou quantidade estampada com sucesso")
                    SaveAlerta = SaveAlerta & "- Quantidade Estampada: " & TextBoxQTDEstampada.Text & vbCrLf
                Else
                    MsgBox(err)
                End If
            End If
        End If

        ' --------  Altera Carro  --------- '
        err = ""
        If ComboBoxCarros.Text <> TextBoxCarro.Text Then

            ' An empty cart choice is passed as the literal text "NULL".
            If ComboBoxCarros.Text = "" Then
                newRegister.AtualizaCarro(LabelSSCC.Text, "NULL", "Corrigir SSCC", Class_RstGlobais.GlobalUtilizador, err)
            Else
                newRegister.AtualizaCarro(LabelSSCC.Text, ComboBoxCarros.Text, "Corrigir SSCC", Class_RstGlobais.GlobalUtilizador, err)
            End If

            If err = "" Then
                MsgBox("Alterou carro com sucesso")
                SaveAlerta = SaveAlerta & "- Carro: " & ComboBoxCarros.Text & vbCrLf
            Else
                MsgBox(err)
            End If
        End If

        ' --------  Altera Qtd Não Conforme no cabeçalho  --------- '
        err = ""
        If ControloNConf > 0 Then
            newRegister.AtualizaQTDNConforme(LabelSSCC.Text, TextBoxQTDNConf.Text, err)

            If err = "" Then
                MsgBox("Alterou quantidade não conforme com sucesso")
                SaveAlerta = SaveAlerta & "- Quantidade Não Conforme: " & TextBoxQTDNConf.Text & vbCrLf
            Else
                MsgBox(err)
            End If
        End If

        ' --------  Altera Qtd Atual no cabeçalho  --------- '
        err = ""
        ' For a shipped SSCC, a justification dialog collects a new delivery note and a reason.
        ' Cancelling it skips the quantity change, while the other sections and the batch save
        ' still run.
        If ControloAtual > 0 Then
            If LabelExpedido.Visible = True Then 'Se for expedido
                Dim frmJustificativo As New FormRst3Justificativo
                frmJustificativo.ShowDialog()

                If frmJustificativo.cancel <> True Then

                    Dim novaguia As String = frmJustificativo.TextBoxNovaGuia.Text
                    Dim motivo As String = frmJustificativo.TextBoxMotivo.Text

                    Dim ObsExpedido As String = "Modulo: Corrigir SSCC" & vbCrLf &
                                                "User: " & Class_RstGlobais.GlobalUtilizador & vbCrLf &
                                               "Data: " & Date.Now & vbCrLf &
                                               "- Nova Guia: " & novaguia & vbCrLf &
                                               "- Motivo: " & motivo

                    newRegister.AtualizaQTDExpedida(LabelSSCC.Text, TextBoxQTDAtual.Text, ObsExpedido, err)

                    If err = "" Then
                        MsgBox("Alterou quantidade com sucesso")
                        SaveAlerta = SaveAlerta & vbCrLf & "Quantidade alterada após expedição." & vbCrLf & ObsExpedido & vbCrLf
                    Else
                        MsgBox(err)
                    End If

                End If
            Else
                ' For an SSCC that has not been shipped, the current quantity goes through
                ' AtualizaQTDExpedir, with the usual module, user and date note.
                newRegister.AtualizaQTDExpedir(LabelSSCC.Text, TextBoxQTDAtual.Text,
                                                   "Modulo: Corrigir SSCC" & vbCrLf &
                                                   "User: " & Class_RstGlobais.GlobalUtilizador & vbCrLf &
                                                   "Data: " & Date.Now,
                                                   err)
                If err = "" Then
                    MsgBox("Alterou quantidade com sucesso")
                    SaveAlerta = SaveAlerta & "- Quantidade Atual: " & TextBoxQTDAtual.Text & vbCrLf
                Else
                    MsgBox(err)
                End If
            End If

        End If

        err = ""
        ' The client batch is written on every save, whether or not it changed, and it is never
        ' added to SaveAlerta.
        newRegister.AtualizaPartida(LabelSSCC.Text, TextBoxPartida.Text, err)
        If err <> "" Then
            MsgBox(err)
        End If

        If SaveAlerta <> "ALERTA : SSCC " & LabelSSCC.Text & " Editado: " & vbCrLf Then
            Dim msgError As String = String.Empty
            ' The mail settings are loaded first; recipient list 4 gets the first email and list 5
            ' the second, and any send error is shown.
            Obj_EnviaEmails.CarregaDadosEnvioMails()
            Obj_EnviaEmails.CarregaDestinatariosMail(4)
            Obj_EnviaEmails.EnviarMail(Class_RstGlobais.Mail_To, Class_RstGlobais.Mail_CC, Class_RstGlobais.Mail_BCC, "ZX BeTrace - ALERTAS - SSCC '" & LabelSSCC.Text & "' Editado", SaveAlerta & vbCrLf & "Alterou Eticadata: " & "False", "BE TRACE - ALERTA", msgError)
            If msgError <> String.Empty Then
                MsgBox(msgError)
            End If
            msgError = String.Empty
            Obj_EnviaEmails.CarregaDestinatariosMail(5)
            Obj_EnviaEmails.EnviarMail(Class_RstGlobais.Mail_To, Class_RstGlobais.Mail_CC, Class_RstGlobais.Mail_BCC, "ZX BeTrace - ALERTAS - SSCC '" & LabelSSCC.Text & "' Editado", SaveAlerta & vbCrLf & "Alterou Eticadata: " & "False", "BE TRACE - ALERTA", msgError)
            If msgError <> String.Empty Then
                MsgBox(msgError)
            End If
            ' Two alert records, with types 1 and 2, carry the same text together with the user,
            ' the MAC address and the form's Tag.
            alerta.InsertAlert(1, "ZX BeTrace - ALERTAS - SSCC '" & LabelSSCC.Text & "' Editado", SaveAlerta, 1, Class_RstGlobais.GlobalUtilizador, Class_RstGlobais.MacAddress, Me.Tag)
            alerta.InsertAlert(2, "ZX BeTrace - ALERTAS - SSCC '" & LabelSSCC.Text & "' Editado", SaveAlerta, 1, Class_RstGlobais.GlobalUtilizador, Class_RstGlobais.MacAddress, Me.Tag)
            ' LabelSSCC is not cleared, so Button14_Click can still reload and print this SSCC.
            LimpaCampos()
        End If


    End Sub

    ''' <summary>
    ''' Every text change counts, including typing, clearing and loading; the loaders reset the
    ''' count to -1.
    ''' </summary>
    Private Sub TextBoxQTDRececionada_TextChanged(sender As Object, e As EventArgs) Handles TextBoxQTDRececionada.TextChanged
        ControloRec += 1
    End Sub

    Private Sub TextBoxQTDEstampada_TextChanged(sender As Object, e As EventArgs) Handles TextBoxQTDEstampada.TextChanged
        ControloEst += 1
    End Sub

    Private Sub TextBoxQTDNConf_TextChanged(sender As Object, e As EventArgs) Handles TextBoxQTDNConf.TextChanged
        ControloNConf += 1
    End Sub

    ''' <summary>
    ''' Enter loads the SSCC only when the text has fewer than 11 characters; longer text is
    ''' ignored. The load follows the same steps as ButtonCarregarSSCC_Click, and it also shows the
    ''' deletion motive only for a deleted SSCC.
    ''' </summary>
    Private Sub TextBoxSSCC_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxSSCC.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Len(TextBoxSSCC.Text) < 11 Then
                Dim sscc As String = TextBoxSSCC.Text
                Dim Len = sscc.Length
                For i As Integer = 1 To 10 - Len
                    sscc = 0 & sscc
                Next

                sscc = "3" & Class_RstGlobais.CodPaisEAN & Class_RstGlobais.CodRegCodipor & sscc

                Dim a As Integer = CarregaSSCC(sscc)

                Panel2.Visible = False
                LabelFocus.Text = String.Empty

                If a > 0 Then

                    If CheckBoxEliminada.Checked = True Then
                        Panel1.Enabled = False
                        TextBoxMotivo.Visible = True
                        LabelMotEliminado.Visible = True
                        Button15.Enabled = False
                    Else
                        Panel1.Enabled = True
                        LabelMotEliminado.Visible = False
                        TextBoxMotivo.Visible = False
                        Button15.Enabled = True

                        If TextBoxQTDEstampada.Text = "" Then
                            TextBoxQTDEstampada.Enabled = False
                            TextBoxQTDNConf.Enabled = False
                        Else
                            TextBoxQTDEstampada.Enabled = True
                            TextBoxQTDNConf.Enabled = True
                        End If
                    End If
                Else
                    Panel1.Enabled = False
                    LabelMotEliminado.Visible = False
                    TextBoxMotivo.Visible = False
                    Button15.Enabled = True
                End If

                If Expedido = String.Empty Then
                    LabelExpedido.Visible = False
                Else
                    LabelExpedido.Visible = True
                End If
            End If
        End If
    End Sub

    Private Sub TextBoxSSCC_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxSSCC.MouseClick
        ' When the Teclado global is set, a modal on-screen keyboard opens for typing the number.
        If Class_RstGlobais.Teclado = True Then
            Dim keyboard As New FormRst2Keyboard
            keyboard.ShowDialog()
        End If

    End Sub

    Private Sub Form3CorrigirSSCC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Deletes the loaded SSCC. Only a super user may do this, and the typed code must match
    ''' LabelSSCC. A shipped SSCC needs a second confirmation and triggers an alert email once it is
    ''' deleted.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click

        If Class_RstGlobais.GlobalSuperUtilizador = False Then
            MsgBox("Sem permissão para eliminar." & vbCrLf &
                   "Apenas super utilizadores podem eliminar.", vbInformation, "BE TRACE")
            Exit Sub
        End If

        Dim err As String = ""

        ' The code to delete is rebuilt from the text currently in TextBoxSSCC and must match the
        ' loaded LabelSSCC, so editing the box after a load does not change which SSCC is deleted.
        Dim sscc As String = TextBoxSSCC.Text
        Dim Len = sscc.Length
        For i As Integer = 1 To 10 - Len
            sscc = 0 & sscc
        Next

        sscc = "3" & Class_RstGlobais.CodPaisEAN & Class_RstGlobais.CodRegCodipor & sscc
        If sscc <> LabelSSCC.Text Then
            MsgBox("Carregue o SSCC antes de eliminar.", vbInformation, "BE TRACE")
            Exit Sub
        End If

        ' Any answer other than Yes stops the handler without a change.
        If MsgBox("Deseja mesmo eliminar o SSCC: " & sscc, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            Dim pecaExpedida As Boolean = False
            If LabelExpedido.Visible = True Then
                If MsgBox("O SSCC " & sscc & " já foi expedido, deseja continuar?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    Exit Sub
                Else
                    pecaExpedida = True
                End If
            End If

            Dim remove As New obj_RstMovSSCC

            Dim Observacoes As String = "Modulo: Eliminar SSCC" & vbCrLf &
                                                "User: " & Class_RstGlobais.GlobalUtilizador & vbCrLf &
                                                "Data: " & Date.Now

            ' The deletion note records the module, the user and the time; any error comes back in
            ' err.
            remove.eliminaSSCC(sscc, err, Observacoes)

            If err = "" Then
                ' The email goes only to recipient list 4, and only for a shipped SSCC. No alert
                ' record is inserted, and the form is neither cleared nor reloaded.
                If pecaExpedida = True Then
                    Dim Msgerror As String = String.Empty
                    Dim strMsg As String = "O SSCC " & sscc & " foi eliminado após expedição."
                    Obj_EnviaEmails.CarregaDadosEnvioMails()
                    Obj_EnviaEmails.CarregaDestinatariosMail(4)
                    Obj_EnviaEmails.EnviarMail(Class_RstGlobais.Mail_To, Class_RstGlobais.Mail_CC, Class_RstGlobais.Mail_BCC, "ZX BeTrace - ALERTAS - SSCC '" & sscc & "' Eliminado", strMsg, "BE TRACE - ALERTA", Msgerror)
                    If Msgerror <> String.Empty Then
                        MsgBox(Msgerror)
                    End If
                End If
                MsgBox("Eliminado com sucesso", vbInformation)
            Else
                MsgBox(err)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Makes the current quantity the keypad target, empties it and shows the keypad; emptying a
    ''' filled box raises ControloAtual.
    ''' </summary>
    Private Sub TextBoxQTDAtual_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxQTDAtual.MouseClick
        LabelFocus.Text = "QTDAtual"
        TextBoxQTDAtual.Text = String.Empty
        Panel2.Visible = True
    End Sub

    Private Sub TextBoxQTDAtual_TextChanged(sender As Object, e As EventArgs) Handles TextBoxQTDAtual.TextChanged
        ControloAtual += 1
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        ' Pending edits are saved first. reimprimeEtiqueta reads the on-screen fields, so the
        ' row is reloaded after the save before printing.
        Button12_Click(Button12, e)
        CarregaSSCC(LabelSSCC.Text)
        reimprimeEtiqueta()
    End Sub

    ''' <summary>
    ''' Resets every field on the default instance of the label form, so a reprint whose lookups
    ''' fail shows empty fields instead of the previous label's data.
    ''' </summary>
    Private Sub LimpaEtiqueta()
        FormRst9EtiquetaCydaro.BarcodeProfessional2.Code = 0
        FormRst9EtiquetaCydaro.LabelArtigoCodigo.Text = ""
        FormRst9EtiquetaCydaro.LabelArtigoDescricao.Text = ""
        FormRst9EtiquetaCydaro.LabelClienteCod.Text = ""
        FormRst9EtiquetaCydaro.LabelData.Text = ""
        FormRst9EtiquetaCydaro.LabelLote.Text = ""
        FormRst9EtiquetaCydaro.LabelPecaCodigo.Text = ""
        FormRst9EtiquetaCydaro.LabelPecaDescricao.Text = ""
        FormRst9EtiquetaCydaro.LabelQtd.Text = ""
        FormRst9EtiquetaCydaro.LabelTam.Text = ""
        FormRst9EtiquetaCydaro.LabelNomeCliente.Text = ""
        FormRst9EtiquetaCydaro.Label_SSCC_NUM.Text = ""
        FormRst9EtiquetaCydaro.LabelPartida.Text = ""
    End Sub

    ''' <summary>
    ''' Gathers the extra label data with three lookups on one connection, fills the label form from
    ''' them and from the on-screen boxes, and shows it. Each lookup reads only the first row, and a
    ''' missing row or null column leaves that value empty.
    ''' </summary>
    Private Sub reimprimeEtiqueta()
        LimpaEtiqueta()
        Dim StrCodTpPeca As String = String.Empty
        Dim StrCodCor As String = String.Empty
        Dim StrCodTamanho As String = String.Empty
        Dim StrPartidaCliente As String = String.Empty
        Dim CodCliente As String = String.Empty
        Dim NomeCliente As String = String.Empty

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        Try
            conn.Open()
            cmd.Connection = conn
            ' The piece text is passed without wildcards, so LIKE matches it as written unless it
            ' contains % or _ itself.
            cmd.CommandText = "SELECT DISTINCT [StrCodTpPeca],[StrCodCor],[StrCodTamanho] FROM [View_RecepcaoPecas_V3] WHERE [Peca] LIKE @Peca "
            cmd.Parameters.AddWithValue("@Peca", Me.TextBoxPeca.Text)
            dr = cmd.ExecuteReader()
            dr.Read()
            Try
                StrCodTpPeca = dr("StrCodTpPeca")
            Catch ex As Exception

            End Try

            Try
                StrCodCor = dr("StrCodCor")
            Catch ex As Exception

            End Try

            Try
                StrCodTamanho = dr("StrCodTamanho")
            Catch ex As Exception

            End Try
            dr.Close()

            ' The parameters are cleared before the command is reused, because adding @SSCC to
            ' leftover parameters would send @Peca as well.
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT strPartidaCliente FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @SSCC "
            cmd.Parameters.AddWithValue("@SSCC", LabelSSCC.Text)
            dr = cmd.ExecuteReader()
            dr.Read()
            Try
                StrPartidaCliente = dr("strPartidaCliente")
            Catch ex As Exception

            End Try
            dr.Close()

            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT ClienteCodigo, ClienteNome FROM View_Clientes WHERE ClienteCodigo = @ClienteCodigo "
            ' The client code is three characters taken after the first four of the piece:
            ' "ABCD123XYZ" gives "123XYZ" and then "123". A piece shorter than four characters
            ' makes Remove throw, and the outer Catch skips this lookup.
            cmd.Parameters.AddWithValue("@ClienteCodigo", Microsoft.VisualBasic.Left(TextBoxPeca.Text.Remove(0, 4), 3))
            dr = cmd.ExecuteReader()
            dr.Read()
            Try
                CodCliente = dr("ClienteCodigo")
                NomeCliente = dr("ClienteNome")
            Catch ex As Exception

            End Try

            dr.Close()

        Catch ex As Exception

        Finally
            conn.Close()
            dr = Nothing
            cmd = Nothing
            conn = Nothing
        End Try

        ' The barcode content is "(00)" followed by the loaded code.
        FormRst9EtiquetaCydaro.BarcodeProfessional2.Code = "(00)" & LabelSSCC.Text
        FormRst9EtiquetaCydaro.LabelArtigoCodigo.Text = TextBoxCodArtigo.Text
        FormRst9EtiquetaCydaro.LabelArtigoDescricao.Text = TextBoxDescArt.Text
        FormRst9EtiquetaCydaro.LabelClienteCod.Text = CodCliente
        ' The label date is today's date, not the production date.
        FormRst9EtiquetaCydaro.LabelData.Text = Format(Now, "yyyy-MM-dd")
        FormRst9EtiquetaCydaro.LabelLote.Text = TextBoxLote.Text
        FormRst9EtiquetaCydaro.LabelPecaCodigo.Text = TextBoxPeca.Text
        FormRst9EtiquetaCydaro.LabelPecaDescricao.Text = "FUNDO " & StrCodCor & " - " & StrCodTpPeca & " - " & StrCodTamanho
        ' The label shows the received quantity, not the current one.
        FormRst9EtiquetaCydaro.LabelQtd.Text = TextBoxQTDRececionada.Text
        FormRst9EtiquetaCydaro.LabelTam.Text = TextBoxTamanho.Text
        FormRst9EtiquetaCydaro.LabelNomeCliente.Text = NomeCliente
        ' Only the last 16 characters of the code are printed as text.
        FormRst9EtiquetaCydaro.Label_SSCC_NUM.Text = Microsoft.VisualBasic.Right(LabelSSCC.Text, 16)
        FormRst9EtiquetaCydaro.LabelPartida.Text = StrPartidaCliente
        ' Show opens the label form without blocking this one.
        FormRst9EtiquetaCydaro.Show()
    End Sub

    ''' <summary>
    ''' Opens the size change dialog for the loaded SSCC unless it is shipped, then reloads it,
    ''' whatever the dialog did.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        If LabelSSCC.Text <> "" Then
            If LabelExpedido.Visible = True Then
                MsgBox("SSCC já expedido, impossivel alterar o tamanho.", MsgBoxStyle.OkOnly, "Be-Trace")
                Exit Sub
            Else
                Dim frm As New FormRst3AlterarTamanho(LabelSSCC.Text)
                frm.ShowDialog()
                CarregaSSCC(LabelSSCC.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for a drawing code, passes it with False for LabelSSCC to WarningQtd, then reloads so
    ''' CheckBoxAviso shows the stored BitWarning. Cancelling the input box passes an empty code.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        If LabelSSCC.Text <> "" Then
            Dim ObjStockMov As New Obj_RstMovProducao
            Dim strDesenho As String = String.Empty
            strDesenho = InputBox("Insira o Codigo do desenho que pretende aprovar a QTD")
            Try

                ObjStockMov.WarningQtd(LabelSSCC.Text, strDesenho, False, Class_RstGlobais.GlobalUtilizador, "")
                CarregaSSCC(LabelSSCC.Text)
            Catch ex As Exception
                MsgBox("Não foi possivel retirar o alerta deste SSCC. Por favor contacte o suporte.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick an SSCC from FormSSCCsWarning and loads it through the Enter path.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim frm As New FormSSCCsWarning
        frm.ShowDialog()

        If frm.SSCC <> "" Then
            ' The last 9 characters are fewer than 11, so TextBoxSSCC_KeyDown pads them with one
            ' zero to 10 and rebuilds the full code.
            TextBoxSSCC.Text = Microsoft.VisualBasic.Right(frm.SSCC, 9)
            Dim eee As KeyEventArgs
            eee = New KeyEventArgs(Keys.Enter)
            TextBoxSSCC_KeyDown(TextBoxSSCC, eee)
        End If
    End Sub

    ''' <summary>
    ''' Opens the piece change dialog for the loaded SSCC unless it is shipped, then reloads it,
    ''' whatever the dialog did.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        If LabelSSCC.Text <> "" Then
            If LabelExpedido.Visible = True Then
                MsgBox("SSCC já expedido, impossivel alterar a peça.", MsgBoxStyle.OkOnly, "Be-Trace")
                Exit Sub
            Else
                Dim frm As New FormRst3AlterarPeca(LabelSSCC.Text)
                frm.ShowDialog()
                CarregaSSCC(LabelSSCC.Text)
            End If
        End If
    End Sub

End Class

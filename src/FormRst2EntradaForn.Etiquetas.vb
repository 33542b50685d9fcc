' Event handlers for the supplier receiving form's SSCC labels and entry navigation, backed by SQL
' Server through Class_RstGlobais.conexao. Button3 checks every label field and then enables
' TimerEtiquetasMultiplas. Button2 loads a receiving entry into the form's labels and text boxes,
' then refreshes the order and SSCC lists from them. Button6 lets a super user withdraw an SSCC
' from the open receipt, then sends a mail and records an alert. LabelRstIdCab.Text is the shared
' state: Button2 writes it, and Button6 and VerificaSeExisteNaEntrada read it to scope their work
' to one receipt.
Imports System.Data.SqlClient
Imports BETRACEDLL

Partial Public Class FormRst2EntradaForn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the checks in a fixed order and exits at the first failure, so only one message appears
    ''' per click. The checks from the order number onward switch TimerEtiquetasMultiplas off before
    ''' exiting; the earlier ones leave it as it was.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        FormRst0Principal.ToolStripProgressBar1.Value = 10
        Dim qtd As Double
        Dim Validade As Date

        ' DateTimePicker.Value includes the time of day, so the later comparisons work on full
        ' timestamps, not calendar days.
        Try
            Validade = DateTimePickerRstDataValidade.Value
        Catch ex As Exception
            MsgBox("Por favor seleccione uma Validade")
            Exit Sub
        End Try

        Try
            qtd = CDbl(TextBoxRstQtdSSCC.Text)

        Catch ex As Exception
            MsgBox("Insira uma quantidade valida")
            Exit Sub
        End Try

        ' Because Now carries the current time, a validity date of today with an earlier time is
        ' rejected here.
        If Validade <= Now Then
            MsgBox("Não é permitido dar entrada de artigos com validade igual ou inferior à data atual")
            Exit Sub
        End If

        If qtd <= 0 Then
            MsgBox("Insira uma quantidade superior a 0")
            Exit Sub
        End If

        If TextBoxRstLoteForn.Text = "" Then
            MsgBox("Por favor insira o Lote do Artigo")
            Exit Sub
        End If

        Try
            ' Turns "2.5" into "2,5" before the second parse, so qtd ends up holding the value
            ' parsed from the rewritten text, not the first parse.
            TextBoxRstQtdSSCC.Text = TextBoxRstQtdSSCC.Text.Replace(".", ",")
        Catch ex As Exception

        End Try

        Try
            qtd = CDbl(TextBoxRstQtdSSCC.Text)
        Catch ex As Exception
            MsgBox("Introduza uma Quantidade Valida.")
            Exit Sub
        End Try

        If TextBoxRstNumEnc.Text = "" Then
            TimerEtiquetasMultiplas.Enabled = False
            MsgBox(" Falta Inserir o Numero da Encomenda ")
            Exit Sub
        End If

        If ComboBoxRstTiposDocumento.Text = "" Then
            TimerEtiquetasMultiplas.Enabled = False
            MsgBox(" Falta Escolher o Tipo de Documento ")
            Exit Sub
        End If

        If TextBoxRstNumDoc.Text = "" Then
            TimerEtiquetasMultiplas.Enabled = False
            MsgBox(" Falta Inserir o Numero do Documento ")
            Exit Sub
        End If

        If LabelRstCodigoArtigo.Text = "" Then
            TimerEtiquetasMultiplas.Enabled = False
            MsgBox(" Falta Escolher o Artigo ")
            Exit Sub
        End If

        If TextBoxRstLoteForn.Text = "" Then
            TimerEtiquetasMultiplas.Enabled = False
            MsgBox(" Falta inserir o Lote do Fornecedor ")
            Exit Sub
        End If

        ' Matches only when the picker holds today at exactly midnight; a date of today with any
        ' other time fails the earlier Now check instead.
        If DateTimePickerRstDataValidade.Value = Today Then
            TimerEtiquetasMultiplas.Enabled = False
            MsgBox(" Falta inserir a Data de Validade ")
            Exit Sub
        End If

        If TextBoxRstQtdSSCC.Text = "" Then
            TimerEtiquetasMultiplas.Enabled = False
            MsgBox(" Falta inserir a Quantidade ")
            Exit Sub
        End If


        If TextBoxRstArmazemDestino.Text = "" Then
            TimerEtiquetasMultiplas.Enabled = False
            MsgBox(" Falta inserir o Armazem ")
            Exit Sub
        End If


        FormRst0Principal.ToolStripProgressBar1.Value = 80

        ' Because etiquetapequena is set to 7 just before the test, the Else branch runs: the
        ' timer is enabled and the progress bar is reset.
        etiquetapequena = 7

        If etiquetapequena = 2 Then
        Else
            TimerEtiquetasMultiplas.Enabled = True
            FormRst0Principal.ToolStripProgressBar1.Value = 100
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        End If
    End Sub
    ''' <summary>
    ''' Loads a receiving entry into the form. With no entry loaded, it looks one up. With an entry
    ''' loaded, it steps to the next idcab when the lookup reports a higher one.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Button1.Enabled = True
        Dim Obj_RstMovFornecedorCab As New Obj_RstMovFornecedorCab()

        Dim numentrada As Integer 'Numero de entrada
        Dim idcab As Integer 'Id do movimento de entrada
        Dim idtipodocumento As Integer 'Id tipo de documento
        Dim numencomenda As String = "" ' (Numero da Encomenda do Artigo)
        Dim dataentrada As Date
        Dim tipodocumento As String 'TipoDocumento (Guia de Transporte)
        Dim numdoc As String 'NumeroDocumento
        Dim matricula As String
        Dim Departamento As Integer
        FormRst0Principal.ToolStripProgressBar1.Value = 10
        Dim etiquetaunitaria As Integer
        Dim eliminado As Boolean

        ' Each blank field is written back as 0 before being read, so the conversions to Integer
        ' and Date below get a value instead of an empty string.
        If LabelRstNumEntrada.Text = "" Then LabelRstNumEntrada.Text = 0
        numentrada = LabelRstNumEntrada.Text

        If LabelRstIdCab.Text = "" Then LabelRstIdCab.Text = 0
        idcab = LabelRstIdCab.Text

        If LabelRstIdTipoDocumento.Text = "" Then LabelRstIdTipoDocumento.Text = 0
        idtipodocumento = LabelRstIdTipoDocumento.Text

        If DateTimePickerRstEntrega.Text = "" Then DateTimePickerRstEntrega.Text = 0
        dataentrada = DateTimePickerRstEntrega.Text

        If ComboBoxRstTiposDocumento.Text = "" Then ComboBoxRstTiposDocumento.Text = 0
        tipodocumento = ComboBoxRstTiposDocumento.Text

        If TextBoxRstNumDoc.Text = "" Then TextBoxRstNumDoc.Text = 0
        numdoc = TextBoxRstNumDoc.Text

        If TextBoxRstMatricula.Text = "" Then TextBoxRstMatricula.Text = 0
        matricula = TextBoxRstMatricula.Text

        ' The department id is kept in the text box's Tag, not its Text.
        If TextBoxRstDepartamento.Tag = "" Then TextBoxRstDepartamento.Tag = 0
        Departamento = TextBoxRstDepartamento.Tag

        FormRst0Principal.ToolStripProgressBar1.Value = 50

        ' A zero entry number means no receipt is loaded yet. numencomenda is filled from the text
        ' box only when that box is blank, so it is otherwise passed on as "".
        If LabelRstNumEntrada.Text = 0 Then
            If TextBoxRstNumEnc.Text = "" Then
                TextBoxRstNumEnc.Text = 0
                numencomenda = TextBoxRstNumEnc.Text
            End If
            FormRst0Principal.ToolStripProgressBar1.Value = 60
            Dim MsgError As String = ""
            Obj_RstMovFornecedorCab.ProcuraNumDocInterno(idtipodocumento, numentrada, idcab, MsgError)

            ' A non-empty MsgError stops the load before any labels change, leaving the form as it
            ' was.
            If MsgError <> "" Then 'Se ocorreu algum erro na pesquisa do número de documento, não gera SSCC
                FormRst0Principal.ToolStripProgressBar1.Value = 0
                Exit Sub
            End If

            FormRst0Principal.ToolStripProgressBar1.Value = 70
            ' The values held in the local variables after these lookups are copied into the
            ' controls, and Button2 is disabled so the same load isn't repeated.
            Obj_RstMovFornecedorCab.procuraEntrada(idcab, idtipodocumento, numentrada, tipodocumento, numdoc, 0, dataentrada, matricula, Departamento, eliminado)
            Obj_RstMovFornecedorCab.NavegaUltimaEncomenda(idcab, numencomenda)
            LabelRstIdCab.Text = idcab
            TextBoxRstNumEnc.Text = numencomenda
            LabelRstNumEntrada.Text = numentrada
            TextBoxRstNumDoc.Text = numdoc
            DateTimePickerRstEntrega.Value = dataentrada
            LabelRstDataEntrega.Text = dataentrada
            TextBoxRstMatricula.Text = matricula
            ComboBoxRstTiposDocumento.Text = tipodocumento
            Button2.Enabled = False
            FormRst0Principal.ToolStripProgressBar1.Value = 80
        Else

            FormRst0Principal.ToolStripProgressBar1.Value = 60
            Dim MsgError As String = ""
            ' etiquetaunitaria receives the id compared with idcab below. Passing 0 as the entry
            ' number differs from the first branch.
            Obj_RstMovFornecedorCab.ProcuraNumDocInterno(idtipodocumento, 0, etiquetaunitaria, MsgError)

            If MsgError <> "" Then 'Se ocorreu algum erro na pesquisa do número de documento, não gera SSCC
                FormRst0Principal.ToolStripProgressBar1.Value = 0
                Exit Sub
            End If
            ' Moves forward one entry at a time. For example, idcab 41 with etiquetaunitaria 42
            ' becomes idcab 42 and numentrada + 1. The equality test below then matches, and
            ' Button2 is disabled in the same click.
            If etiquetaunitaria > idcab Then
                numentrada = numentrada + 1 'Incrementa o numero de entrada
                idcab = idcab + 1 'Incrementa o idcab
                FormRst0Principal.ToolStripProgressBar1.Value = 70
                ' This branch calls NavegaUltimaEncomenda before procuraEntrada, the reverse of
                ' the order used for a new entry.
                Obj_RstMovFornecedorCab.NavegaUltimaEncomenda(idcab, numencomenda)
                Obj_RstMovFornecedorCab.procuraEntrada(idcab, idtipodocumento, numentrada, tipodocumento, numdoc, 0, dataentrada, matricula, Departamento, eliminado)
                TextBoxRstNumEnc.Text = numencomenda
                TextBoxRstNumDoc.Text = numdoc
                DateTimePickerRstEntrega.Value = dataentrada
                LabelRstDataEntrega.Text = dataentrada
                TextBoxRstMatricula.Text = matricula
                ComboBoxRstTiposDocumento.Text = tipodocumento
                LabelRstNumEntrada.Text = numentrada
                LabelRstIdCab.Text = idcab
                LabelRstIdTipoDocumento.Text = idtipodocumento
                FormRst0Principal.ToolStripProgressBar1.Value = 80
            End If

            If etiquetaunitaria = idcab Then
                Button2.Enabled = False
            End If

        End If

        FormRst0Principal.ToolStripProgressBar1.Value = 90
        FormRst0Principal.ToolStripProgressBar1.Value = 100
        LabelRstCodigoArtigo.Text = ""
        CarregaEncomenda()

        ' eliminado starts False and is only set through procuraEntrada. When neither lookup runs,
        ' as in the second branch with etiquetaunitaria not above idcab, the fields stay enabled.
        If eliminado = False Then
            FlowLayoutPanelRstLinhasEncomenda.Enabled = True
            TextBoxRstMatricula.Enabled = True
            TextBoxRstNumDoc.Enabled = True
            ComboBoxRstTiposDocumento.Enabled = True
        Else
            FlowLayoutPanelRstLinhasEncomenda.Enabled = False
            TextBoxRstMatricula.Enabled = False
            TextBoxRstNumDoc.Enabled = False
            ComboBoxRstTiposDocumento.Enabled = False
        End If

        ListaEncomendas()
        ListaSsccRecepcionados()

        FormRst0Principal.ToolStripProgressBar1.Value = 0

    End Sub
    ''' <summary>
    ''' Looks for the SSCC among the line rows of the receipt idcab. Existe becomes True only when a
    ''' row is read. integrado and eliminado keep the caller's values when there is no row or a
    ''' column can't be converted to Boolean.
    ''' </summary>
    Private Sub VerificaSeExisteNaEntrada(ByRef Existe As Boolean, sscc As String, idcab As Integer, ByRef eliminado As Boolean, ByRef integrado As Boolean)
        Try
            ' Any connection or query error is passed on to the caller by the outer Catch.
            Dim conn As New SqlConnection(Class_RstGlobais.conexao)

            conn.Open()
            Dim cmd As New SqlCommand("SELECT [strSSCC],[bitIntegrado],[bitEliminado] FROM dbo.[M07_MovimentosEntrada_Lin] where [strSSCC] = @sscc and [intIdMovimentoCab] = @idcab", conn)
            cmd.Parameters.AddWithValue("@sscc", sscc)
            cmd.Parameters.AddWithValue("@idcab", idcab)
            Dim lerSql As SqlDataReader

            lerSql = cmd.ExecuteReader
            ' The result of Read is not checked. With no matching row, the Item accesses below
            ' throw, and each inner Catch absorbs the error.
            lerSql.Read()

            Try
                integrado = CBool(lerSql.Item("bitIntegrado"))
            Catch ex As Exception

            End Try

            Try
                eliminado = CBool(lerSql.Item("bitEliminado"))
            Catch ex As Exception

            End Try

            Try
                ' sscc is passed ByVal, so this assignment changes only the local copy. It serves
                ' to test whether a row is present, which sets Existe.
                sscc = (lerSql.Item("strSSCC"))
                Existe = True
            Catch ex As Exception
                Existe = False
            End Try

            lerSql.Close()
            conn.Close()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub TextBoxRstArmazemDestino_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxRstArmazemDestino.MouseClick
    End Sub
    Private Sub ComboBoxRstLocalizacao_DropDown(sender As Object, e As EventArgs) Handles ComboBoxRstLocalizacao.DropDown
    End Sub
    ''' <summary>
    ''' Withdraws an SSCC from the current receipt. Access is limited to super users, a receipt must
    ''' be open (idcab &gt; 0), and the SSCC must exist, not be integrated and not already be
    ''' eliminated. When the id is negative, nothing is done and the progress bar is reset.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        If Class_RstGlobais.GlobalSuperUtilizador = False Then
            Dim Erro As New obj_RstAlertaErros
            Erro.MsgAlertaSemAcesso()
            Exit Sub
        End If

        If LabelRstIdCab.Text = 0 Then
            MsgBox("Nao e permitido eliminar SSCC sem que esteja a meio de uma Recepção")
            Exit Sub
        ElseIf LabelRstIdCab.Text > 0 Then

            Dim sscc As String
            sscc = LabelRstSSCC.Text
            If MsgBox("Deseja retirar o SSCC:'" & sscc & "' da Receção?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            Else

                Dim Existe As Boolean = False
                Dim integrado As Boolean = False
                Dim eliminado As Boolean = False
                FormRst0Principal.ToolStripProgressBar1.Value = 30
                Try
                    ' Any connection or query error is rethrown by VerificaSeExisteNaEntrada and
                    ' shown here, and the deletion is abandoned.
                    VerificaSeExisteNaEntrada(Existe, sscc, CInt(LabelRstIdCab.Text), eliminado, integrado)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    FormRst0Principal.ToolStripProgressBar1.Value = 0
                    Exit Sub
                End Try

                If Existe = True Then
                    If integrado = True Then
                        MsgBox("Nao e permitido eliminar SSCC que ja estejam gravados na Eticadata")
                        FormRst0Principal.ToolStripProgressBar1.Value = 0
                        Exit Sub
                    End If

                    If eliminado = True Then
                        MsgBox("Nao e permitido eliminar SSCC que ja estejam eliminados")
                        FormRst0Principal.ToolStripProgressBar1.Value = 0
                        Exit Sub
                    End If

                    Dim obj_RstMovSsccLin As New obj_RstMovSSCC()
                    Dim qtdstock As String = ""
                    ' The SSCC record is removed first, with the reason text "Eliminado na
                    ' Recepção", and then its receiving line. The SSCC list is refreshed afterward
                    ' so the removed entry disappears.
                    obj_RstMovSsccLin.eliminaSSCC(sscc, qtdstock, "Eliminado na Recepção")
                    FormRst0Principal.ToolStripProgressBar1.Value = 50
                    Dim Obj_RstMovEntradaLin As New Obj_RstMovLin()
                    Obj_RstMovEntradaLin.EliminaEntradaLin(sscc)

                    ListaSsccRecepcionados()

                    'enviar email
                    Dim MsgAviso As String = String.Empty
                    ' Mail settings and recipient group 4 are loaded into Class_RstGlobais before
                    ' EnviarMail reads Mail_To, Mail_CC and Mail_BCC. The two Chr(13) & Chr(10)
                    ' pairs put a blank line in the body.
                    Obj_EnviaEmails.CarregaDadosEnvioMails()
                    Obj_EnviaEmails.CarregaDestinatariosMail(4)
                    Obj_EnviaEmails.EnviarMail(Class_RstGlobais.Mail_To, Class_RstGlobais.Mail_CC,
                                               Class_RstGlobais.Mail_BCC, "OBVATO BeTrace - ALERTAS - SSCC Eliminado",
                                                "ALERTA : Foi Eliminada a Entrada do SSCC: " & sscc & Chr(13) & Chr(10) & Chr(13) &
                                                Chr(10) & "Alterou no Eticadata: False",
                                                 "BE TRACE - ALERTA", MsgAviso)

                    ' EnviarMail reports problems through MsgAviso rather than by throwing, so a
                    ' failed send still lets the alert below be recorded.
                    If (Not (MsgAviso = String.Empty)) Then
                        MsgBox(MsgAviso)
                    End If


                    Dim alerta As New Obj_Alertas

                    ' Records the alert with the current user, the machine's MAC address and this
                    ' form's Tag.
                    alerta.InsertAlert(1, "OBVATO BeTrace - ALERTAS SSCC Eliminado", "ALERTA: Foi Eliminada a Entrada do SSCC: " & sscc, 1, Class_RstGlobais.GlobalUtilizador, Class_RstGlobais.MacAddress, Me.Tag)

                    FormRst0Principal.ToolStripProgressBar1.Value = 100

                Else
                    MsgBox("Não é permitido eliminar SSCC que não exista na lista de SSCC desta recepção")
                    FormRst0Principal.ToolStripProgressBar1.Value = 0
                    Exit Sub
                End If

            End If
        End If

        FormRst0Principal.ToolStripProgressBar1.Value = 0
    End Sub

End Class

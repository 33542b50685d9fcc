' Lets an operator pick a press machine, see its pause history, and open or close a pause on it.
' On load the form resets and builds one button per machine of type 1 that is not under
' maintenance. Clicking a button loads that machine's pauses from M04_MaquinaPausas into the grid.
' Whether start or finish is enabled depends on whether an open pause (no end time) was found,
' whose id is kept in lblIdMovimento. Starting and finishing go through Obj_RstPausas and then
' reload the same machine, so the grid and buttons show the change.
Imports System.Data.SqlClient
Imports BETRACEDLL

Public Class FormRst3PausaMaquinas
    Dim CodMaquina, DescMaquina As String

    Private Sub FormRst3MaquinasEstampagem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        limpaMaquina()
        CarregaMaquinas()
    End Sub

    Private Sub CarregaMaquinas()
        FlowLayoutPanelMaq.Controls.Clear()
        Dim con As New SqlConnection(Class_RstGlobais.conexao)
        Try
            Dim desc As String = String.Empty
            Dim cod As String = String.Empty
            con.Open()
            Dim query As String = "SELECT [StrCodMaquina],[StrDescricao] FROM [T07_Maquinas] WHERE [intTipoMaquina] = 1 AND [BitManutencao] = 0 ORDER BY [StrCodMaquina]"
            Dim command As New SqlCommand(query, con)
            Dim reader As SqlDataReader = command.ExecuteReader

            ' The outer loop walks every result set. The empty catch skips any row whose fields
            ' fail to convert, such as a null description, and keeps the rest.
            Do
                While reader.Read
                    Try
                        cod = reader("StrCodMaquina")
                        desc = reader("StrDescricao")

                        Dim button As New Button
                        ' Tag carries the machine code and Text the description;
                        ' RespondeBotoesMaquina reads both back from whichever button raised the
                        ' click.
                        button.Tag = cod
                        button.Width = 150
                        button.Text = desc
                        button.BackColor = SystemColors.Control
                        button.Height = 60
                        FlowLayoutPanelMaq.Controls.Add(button)
                        AddHandler button.Click, AddressOf RespondeBotoesMaquina

                    Catch ex As Exception

                    End Try
                End While
            Loop While reader.NextResult
            reader.Close()

        Catch ex As Exception
            MsgBox("Erro ao carregar máquinas." & vbNewLine & ex.Message)
        Finally
            con.Close()
        End Try
    End Sub

    Private Sub RespondeBotoesMaquina(sender As Object, e As EventArgs)
        ' Hides an observation shown for the previously selected machine.
        lblObs.Visible = False
        Dim button As Button = CType(sender, Button)
        CodMaquina = button.Tag
        DescMaquina = button.Text
        ' lblMaquina is the source of the machine code for starting a pause and for reloading
        ' after start or finish.
        lblMaquina.Text = button.Tag
        CarregaMaquina(lblMaquina.Text)
    End Sub

    Private Sub limpaMaquina()
        btnIniciar.Enabled = False
        btnFinalizar.Enabled = False
        lblIdMovimento.Text = ""
        lblMaquina.Text = ""
        dgvTempos.Rows.Clear()
        txtObs.Text = ""
    End Sub

    Private Sub CarregaMaquina(ByVal maq As String)
        ' Clearing first disables both action buttons. If the load then fails, the early exit
        ' leaves them disabled.
        limpaMaquina()
        Dim con As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Dim rd As SqlDataReader
        Try
            con.Open()
            cmd.Connection = con
            ' Newest first, so the first row found with a null end time is the most recent open
            ' pause.
            cmd.CommandText = "SELECT intId, IntIdMovimento, strCodDesenho, dtmInicioPausa, dtmFimPausa, strObservacoes FROM M04_MaquinaPausas WHERE strCodMaquina = @maq ORDER BY intId DESC"
            cmd.Parameters.AddWithValue("@maq", maq)
            rd = cmd.ExecuteReader
            Do
                While rd.Read
                    Try
                        Dim id As Integer = 0
                        Dim idMov As Integer = 0
                        Dim desenho As String = String.Empty
                        Dim inicio As Date
                        Dim fim As String = String.Empty
                        Dim obs As String = String.Empty

                        id = rd.Item("intId")
                        idMov = rd.Item("IntIdMovimento")
                        desenho = rd.Item("strCodDesenho")
                        inicio = rd.Item("dtmInicioPausa")
                        Try
                            ' A null end time makes this string assignment throw, which is how an
                            ' open pause is detected. Only the first such row, the newest, sets
                            ' lblIdMovimento, and it stores intId, not IntIdMovimento.
                            fim = rd.Item("dtmFimPausa")
                        Catch ex As Exception
                            fim = ""
                            If lblIdMovimento.Text = "" Then
                                lblIdMovimento.Text = id
                            End If
                        End Try
                        Try
                            obs = rd.Item("strObservacoes")
                        Catch ex As Exception
                        End Try


                        ' Values must follow the grid's column order, which includes a column
                        ' named obs read by dgvTempos_CellClick.
                        dgvTempos.Rows.Add(id, idMov, desenho, inicio, fim, obs)

                    Catch ex As Exception

                    End Try
                End While
            Loop While rd.NextResult
            rd.Close()

        Catch ex As Exception
            MsgBox("Erro ao carregar pausas da máquina." & vbNewLine & ex.Message)
            Exit Sub
        Finally
            con.Close()
            rd = Nothing
            cmd = Nothing
            con = Nothing
        End Try

        lblMaquina.Text = maq
        ' Example: newest rows (12, no end) and (11, ended) set lblIdMovimento to 12, so only
        ' Finalizar is enabled.
        If lblIdMovimento.Text = "" Then
            btnIniciar.Enabled = True
            btnFinalizar.Enabled = False
        Else
            btnIniciar.Enabled = False
            btnFinalizar.Enabled = True
        End If

    End Sub

    Private Sub btnIniciar_Click(sender As Object, e As EventArgs) Handles btnIniciar.Click

        ' Removes leading spaces only, so an input of only spaces becomes empty and is rejected
        ' below. Trailing spaces are kept.
        While txtObs.Text.StartsWith(" ") = True
            txtObs.Text = txtObs.Text.Remove(0, 1)
        End While

        If txtObs.Text = "" Then
            MsgBox("Por favor, preencha as observações.")
            Exit Sub
        End If

        iniciaPausa()
    End Sub

    Private Sub btnFinalizar_Click(sender As Object, e As EventArgs) Handles btnFinalizar.Click
        finalizaPausa()
    End Sub

    Private Sub iniciaPausa()
        Dim operacao As New Obj_RstPausas
        Dim erro As String = String.Empty
        ' The operator's observation text and the current time open the pause. On failure, the
        ' message shown is whatever the call leaves in erro.
        If operacao.iniciaPausa(lblMaquina.Text, Date.Now, Class_RstGlobais.GlobalUtilizador, txtObs.Text, erro) = True Then
            CarregaMaquina(lblMaquina.Text)
        Else
            MsgBox("Erro ao iniciar pausa." & vbNewLine & erro)
        End If
    End Sub

    Private Sub finalizaPausa()
        Dim operacao As New Obj_RstPausas
        Dim erro As String = String.Empty
        ' CInt relies on lblIdMovimento holding a number. Finalizar is enabled only when
        ' CarregaMaquina filled it.
        If operacao.finalizaPausa(CInt(lblIdMovimento.Text), Class_RstGlobais.GlobalUtilizador, erro) = True Then
            CarregaMaquina(lblMaquina.Text)
        Else
            MsgBox("Erro ao finalizar pausa." & vbNewLine & erro)
        End If
    End Sub

    Private Sub lblObs_MouseClick(sender As Object, e As MouseEventArgs) Handles lblObs.MouseClick
        lblObs.Visible = False
    End Sub

    Private Sub dgvTempos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTempos.CellClick
        ' A negative row index means the header was clicked, which has no observation.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        lblObs.Text = dgvTempos.Rows(e.RowIndex).Cells("obs").Value
        If lblObs.Text = "" Then
            lblObs.Text = "Sem observações."
        End If
        lblObs.Visible = True
    End Sub
End Class

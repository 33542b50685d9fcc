' Shows, adds and edits the messages stored in T030_DesenhosComunicaoCliente for one client and
' one drawing. The constructor keeps both codes, Load closes the form if either is empty, and
' otherwise fills the grid. Adding validates the inputs, inserts a row, then clears the inputs and
' reloads the grid. Clicking a row copies its cells into the detail panel, whose save button
' updates the message by the hidden id and reloads. Each database method opens its own connection
' and closes it in Finally, so no connection is shared between calls.
Imports System.Data.SqlClient

Public Class FormRst3ComunicacaoCliente

    ' VARIÁVEIS GLOBAIS
    Dim codCliente As String
    ''' <summary>
    ''' Set only in the constructor; used as the filter for the select and as the key values on
    ''' insert.
    ''' </summary>
    Dim codDesenho As String

    ' ****************************************************
    ' CONSTRUTOR
    ' ****************************************************
    Sub New(ByVal codigoCliente As String, ByVal codigoDesenho As String)

        ' Este método chamado pelo Designer é necessário para Na Arquitetura do Form.

        InitializeComponent()

        codCliente = codigoCliente
        codDesenho = codigoDesenho

    End Sub

    ' ****************************************************
    ' FORM LOAD
    ' ****************************************************
    Private Sub FormRst3ComunicacaoCliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' VB string equality treats Nothing as "", so a Nothing code also closes the form; Exit
        ' Sub stops the grid load after Close.
        If codCliente = "" Then
            MsgBox("Selecione o cliente.", vbOKOnly, "Be-Trace")
            Me.Close()
            Exit Sub
        End If

        If codDesenho = "" Then
            MsgBox("Selecione o desenho.", vbOKOnly, "Be-Trace")
            Me.Close()
            Exit Sub
        End If

        ' Carrega as linhas da grelha
        CarregaLinhasComunicacaoCliente()

    End Sub

    ' ****************************************************
    ' CARREGA ESTRUTURA GRELHA
    ' ****************************************************
    Private Sub CarregaGrelha()

        dgvComunicacao.Columns.Clear()

        ' Columns are added by name because CellClick reads cells by the keys "id", "user", "data"
        ' and "msg".
        dgvComunicacao.Columns.Add("id", "id")
        dgvComunicacao.Columns.Add("data", "Data")
        dgvComunicacao.Columns.Add("user", "Utilizador")
        dgvComunicacao.Columns.Add("msg", "Mensagem")

        dgvComunicacao.Columns("id").Width = 50
        ' The id stays in the row although hidden, so CellClick can pass it through lblId to the
        ' update.
        dgvComunicacao.Columns("id").Visible = False
        dgvComunicacao.Columns("data").Width = 100
        dgvComunicacao.Columns("user").Width = 200
        dgvComunicacao.Columns("msg").Width = 250
        dgvComunicacao.Columns("msg").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

    End Sub

    ' ****************************************************
    ' LIMPA TODAS AS LINHAS COMUNICAÇÃO CLIENTE
    ' ****************************************************
    Private Sub LimpaLinhasComunicacaoCliente()

        dgvComunicacao.Rows.Clear()

        CarregaGrelha()

    End Sub

    ' ****************************************************
    ' CARREGA TODAS AS LINHAS COMUNICAÇÃO CLIENTE
    ' ****************************************************
    Private Sub CarregaLinhasComunicacaoCliente()

        ' Every reload starts from an empty, rebuilt grid, so calling it again after an insert or
        ' edit does not duplicate rows.
        LimpaLinhasComunicacaoCliente()

        Dim objCmd As New SqlCommand
        Dim con As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim drResult As SqlDataReader

        Try
            con.Open()
            objCmd.Connection = con
            objCmd.CommandText = "SELECT intId, dtmData, strUser, strMensagem " _
                & "FROM T030_DesenhosComunicaoCliente " _
                & "WHERE strCodCliente = @codCliente " _
                & "AND strCodDesenho = @codDesenho"
            ' Codes are sent as parameters, not concatenated into the SQL text.
            objCmd.Parameters.AddWithValue("@codCliente", codCliente)
            objCmd.Parameters.AddWithValue("@codDesenho", codDesenho)

            drResult = objCmd.ExecuteReader
            ' The outer loop moves through any further result sets with NextResult; this single
            ' SELECT returns one.
            Do
                Do While drResult.Read()

                    Try
                        Dim intId As Integer = 0
                        Dim dtmData As Date
                        Dim strUser As String = String.Empty
                        Dim strMensagem As String = String.Empty

                        ' A failed field read leaves that field and all later fields at their
                        ' defaults, and the row is still added. For example, a NULL dtmData throws
                        ' on the Date assignment, so user and message stay empty and the date
                        ' shows as "0001-01-01".
                        Try
                            intId = drResult("intId")
                            dtmData = drResult("dtmData")
                            strUser = drResult("strUser")
                            strMensagem = drResult("strMensagem")
                        Catch exFields As Exception
                            ' Não foi possível colocar algum campo.
                        End Try

                        ' The date goes into the grid as "yyyy-MM-dd" text, which CellClick later
                        ' assigns back to a date picker.
                        dgvComunicacao.Rows.Add(intId, Format(dtmData, "yyyy-MM-dd"), strUser, strMensagem)

                    Catch exRow As Exception
                        ' Não foi possível colocar uma nova linha.
                    End Try

                Loop
            Loop While drResult.NextResult()
            con.Close()
            drResult.Close()
        Catch ex As Exception
            MsgBox("Erro ao carregar linhas da comunicação. Se o problema persistir contacte o suporte técnico." & vbNewLine & "Erro: " & ex.Message)
        Finally
            ' Runs on both paths, so an exception after Open does not leave the connection open.
            con.Close()
            drResult = Nothing
            objCmd = Nothing
            con = Nothing
        End Try

    End Sub

    ' ****************************************************
    ' LIMPA DADOS DA COMUNICAÇÃO
    ' ****************************************************
    Private Sub LimpaComunicacao()

        ' Called only after a successful insert, so a failed insert keeps the typed text for
        ' another try.
        txtUser.Text = ""
        dtmData.Value = Date.Now
        txtMensagem.Text = ""

    End Sub

    ' ****************************************************
    ' BOTÃO ADICIONAR
    ' ****************************************************
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        ' Only empty text is rejected; a value of spaces passes.
        If txtUser.Text = "" Then
            MsgBox("Por favor, preencha o utilizador.", vbExclamation, "Be-Trace")
            Exit Sub
        End If

        If txtMensagem.Text = "" Then
            MsgBox("Por favor, preencha a mensagem.", vbExclamation, "Be-Trace")
            Exit Sub
        End If

        GravaComunicacao()

    End Sub

    ' ****************************************************
    ' GRAVA NOVA COMUNICAÇÃO
    ' ****************************************************
    Private Sub GravaComunicacao()

        ' Set only after ExecuteNonQuery returns, so the reload below runs only when the insert
        ' did not throw.
        Dim Gravado As Boolean = False
        Dim objCmd As New SqlCommand
        Dim con As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

        Try
            con.Open()
            objCmd.Connection = con
            objCmd.CommandText = "INSERT INTO T030_DesenhosComunicaoCliente (strCodCliente, strCodDesenho, dtmData, strUser, strMensagem, dtmDataRegisto, strUserRegisto) " _
                & "VALUES(@codCliente, @codDesenho, @dtmData, @strUser, @strMensagem, GETDATE(), @strUserRegisto)"
            objCmd.Parameters.AddWithValue("@codCliente", codCliente)
            objCmd.Parameters.AddWithValue("@codDesenho", codDesenho)
            ' Only the date part of the picker is stored; dtmDataRegisto gets the server time from
            ' GETDATE instead.
            objCmd.Parameters.AddWithValue("@dtmData", dtmData.Value.Date)
            objCmd.Parameters.AddWithValue("@strUser", txtUser.Text)
            objCmd.Parameters.AddWithValue("@strMensagem", txtMensagem.Text)
            ' Concatenating "" turns a Nothing user name into an empty string before it becomes
            ' the parameter value.
            objCmd.Parameters.AddWithValue("@strUserRegisto", BETRACEDLL.Class_RstGlobais.GlobalUtilizador & "")
            objCmd.ExecuteNonQuery()
            Gravado = True
        Catch ex As Exception
            MsgBox("Erro ao inserir comunicação." & vbNewLine & "Erro: " & ex.Message)
        Finally
            con.Close()
            objCmd = Nothing
            con = Nothing
        End Try

        If Gravado Then
            LimpaComunicacao()
            CarregaLinhasComunicacaoCliente()
        End If

    End Sub

    ' ****************************************************
    ' SELECIONAR LINHA HISTÓRICO
    ' ****************************************************
    Private Sub dgvComunicacao_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvComunicacao.CellClick

        ' A header click has RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        ' lblId carries the row id to EditaComunicacao; the update sends only the message, so
        ' edits to the user or date fields in the panel are not saved.
        lblId.Text = dgvComunicacao.Rows(e.RowIndex).Cells("id").Value
        txtDetalhoUser.Text = dgvComunicacao.Rows(e.RowIndex).Cells("user").Value
        dtmDetalhoData.Value = dgvComunicacao.Rows(e.RowIndex).Cells("data").Value
        txtDetalhoMensagem.Text = dgvComunicacao.Rows(e.RowIndex).Cells("msg").Value

        pnlDetalho.BringToFront()
        pnlDetalho.Visible = True

    End Sub

    ' ****************************************************
    ' DETALHO > BOTÃO GUARDAR
    ' ****************************************************
    Private Sub btnDetalhoGuardar_Click(sender As Object, e As EventArgs) Handles btnDetalhoGuardar.Click

        ' The panel stays open when the update fails, keeping the edited text available for a
        ' retry.
        If EditaComunicacao() Then
            CarregaLinhasComunicacaoCliente()
            pnlDetalho.SendToBack()
            pnlDetalho.Visible = False
        End If

    End Sub

    ' ****************************************************
    ' DETALHO > BOTÃO CANCELAR
    ' ****************************************************
    Private Sub btnDetalhoCancelar_Click(sender As Object, e As EventArgs) Handles btnDetalhoCancelar.Click

        pnlDetalho.SendToBack()
        pnlDetalho.Visible = False

    End Sub

    ' ****************************************************
    ' GRAVA ALTERAÇÕES DE COMUNICAÇÃO
    ' ****************************************************
    Private Function EditaComunicacao() As Boolean

        Dim success As Boolean = False
        Dim objCmd As New SqlCommand
        Dim con As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

        Try
            con.Open()
            objCmd.Connection = con
            ' The WHERE uses only intId, so the row is found by id regardless of the form's client
            ' and drawing codes.
            objCmd.CommandText = "UPDATE T030_DesenhosComunicaoCliente " _
                & "SET strMensagem = @strMensagem, " _
                & "strDataAlteracao = GETDATE(), " _
                & "strUserAlteracao = @strUserAlteracao " _
                & "WHERE intId = @intId"
            objCmd.Parameters.AddWithValue("@strMensagem", txtDetalhoMensagem.Text)
            objCmd.Parameters.AddWithValue("@strUserAlteracao", BETRACEDLL.Class_RstGlobais.GlobalUtilizador & "")
            ' The id goes in as the label text, so AddWithValue gives it a string parameter type.
            objCmd.Parameters.AddWithValue("@intId", lblId.Text)
            objCmd.ExecuteNonQuery()
            success = True
        Catch ex As Exception
            MsgBox("Erro ao editar comunicação." & vbNewLine & "Erro: " & ex.Message)
        Finally
            con.Close()
            objCmd = Nothing
            con = Nothing
        End Try

        ' True means only that no exception was thrown; the row count returned by ExecuteNonQuery
        ' is ignored, so an id that matches no row also returns True.
        Return success

    End Function

End Class

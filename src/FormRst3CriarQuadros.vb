' Manages frame types stored in T033_TiposQuadros through a grid and a set of edit fields.
' CarregaQuadros fills the grid with every non-deleted row. Clicking a row copies its values into
' the fields, and LabelRstQuadro keeps the selected id, with "0" meaning a new record. Save and
' delete pass the fields to Obj_RstDesenho, which reports failures through a string, and then
' reload the grid. Reloading also drives the progress bar on the main form.
Imports BETRACEDLL

Public Class FormRst3CriarQuadros

    ''' <summary>
    ''' The form is disposed on close and a collection is forced, so an instance cannot be reopened
    ''' after closing.
    ''' </summary>
    Private Sub FormRst3CriarQuadros_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
        GC.Collect()
    End Sub

    Private Sub FormRst3CriarQuadros_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Normal
        CarregaQuadros()
    End Sub

    Private Sub FormRst3CriarQuadros_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles BtnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The outer Do loop runs the inner read loop once per result set until NextResult returns
    ''' False. The main form's progress bar moves from 20 to 30, holds 50 and 60 for each row,
    ''' reaches 100 on success, and is reset to 0 after the Finally block whether or not the load
    ''' failed.
    ''' </summary>
    Private Sub CarregaQuadros()
        DataGridViewRstQuadros.Rows.Clear()
        Dim conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Try
            FormRst0Principal.ToolStripProgressBar1.Value = 20
            conn.Open()
            Dim command As New SqlClient.SqlCommand
            command.Connection = conn
            command.CommandText = "SELECT [IntIdTpQuadro],[StrCodTpQuadro],[StrDescTpQuadro],[intNumeroLinhas],[intAngulo] FROM [T033_TiposQuadros] WHERE [BitEliminado] = 0"
            Dim reader As SqlClient.SqlDataReader = command.ExecuteReader
            FormRst0Principal.ToolStripProgressBar1.Value = 30

            Do
                Do While reader.Read
                    FormRst0Principal.ToolStripProgressBar1.Value = 50
                    Dim ID As Integer = 0
                    Dim codigo As String = String.Empty
                    Dim descri As String = String.Empty
                    Dim numLinhas As Integer = 0
                    Dim angulo As Integer = 0
                    ' Read failures are ignored field by field, and earlier assignments survive.
                    ' If the description cannot be converted, ID and codigo keep their read values
                    ' and descri stays empty.
                    Try
                        ID = reader.Item("IntIdTpQuadro")
                        codigo = reader.Item("StrCodTpQuadro")
                        descri = reader.Item("StrDescTpQuadro")
                    Catch ex As Exception

                    End Try
                    ' This Try is separate from the one above, so a bad line count or angle does
                    ' not discard the id, code or description. If intNumeroLinhas fails, angulo is
                    ' never read and stays 0.
                    Try
                        numLinhas = reader.Item("intNumeroLinhas")
                        angulo = reader.Item("intAngulo")
                    Catch ex As Exception

                    End Try
                    FormRst0Principal.ToolStripProgressBar1.Value = 60
                    ' Values are added by position, so their order must match the grid columns ID,
                    ' codigo, descricao, numLinhas and angulo, which the CellClick handler reads
                    ' by name.
                    DataGridViewRstQuadros.Rows.Add(ID, codigo, descri, numLinhas, angulo)
                Loop
            Loop While reader.NextResult
            FormRst0Principal.ToolStripProgressBar1.Value = 100
        Catch ex As Exception
            MsgBox("Erro ao Carregar Quadros!" & vbNewLine & ex.Message)
        Finally
            conn.Close()
        End Try
        FormRst0Principal.ToolStripProgressBar1.Value = 0
    End Sub
    ''' <summary>
    ''' Putting "0" in LabelRstQuadro switches the next save from editing to creating a new frame
    ''' type.
    ''' </summary>
    Private Sub Limpa()
        LabelRstQuadro.Text = "0"
        TextBoxCodigo.Text = ""
        TextBoxDescricao.Text = ""
        txtAngulo.Text = "0"
        txtNumLinhas.Text = "0"
    End Sub

    Private Sub BtnAbrirTpQuadro_Click(sender As Object, e As EventArgs) Handles BtnAbrirTpQuadro.Click
        Limpa()
    End Sub

    Private Sub BtnGravarTpQuadro_Click(sender As Object, e As EventArgs) Handles BtnGravarTpQuadro.Click
        Dim NumLinhas As Integer = 0
        Dim Angulo As Integer = 0
        Try
            ' Text is converted to Integer implicitly, so non-numeric input such as "abc" throws
            ' and the method stops with a message.
            NumLinhas = txtNumLinhas.Text
        Catch ex As Exception
            MsgBox("Número de linhas não válido.")
            Exit Sub
        End Try
        Try
            Angulo = txtAngulo.Text
        Catch ex As Exception
            MsgBox("Angulo não válido.")
            Exit Sub
        End Try
        ' Zero, the value Limpa writes, is rejected, so both the line count and the angle must be
        ' at least 1.
        If NumLinhas <= 0 Then
            MsgBox("Preencha o número de linhas.")
            Exit Sub
        End If
        If Angulo <= 0 Then
            MsgBox("Preencha o angulo.")
            Exit Sub
        End If

        ' The label picks the operation. "0" creates a record, any positive id such as "7" edits
        ' that record, and a negative value stops at the generic error.
        If LabelRstQuadro.Text = "0" Then
            Dim Obj As New Obj_RstDesenho
            Dim ERRO As String = ""
            Obj.NovoQuadro(TextBoxCodigo.Text, TextBoxDescricao.Text, NumLinhas, Angulo, ERRO)
            If ERRO <> "" Then
                MsgBox("Erro ao Criar Quadro!" & vbNewLine & ERRO)
            End If
        ElseIf CInt(LabelRstQuadro.Text) > 0 Then
            Dim Obj As New Obj_RstDesenho
            Dim ERRO As String = ""
            Obj.EditaQuadro(CInt(LabelRstQuadro.Text), TextBoxCodigo.Text, TextBoxDescricao.Text, NumLinhas, Angulo, ERRO)
            If ERRO <> "" Then
                MsgBox("Erro ao Editar Quadro!" & vbNewLine & ERRO)
            End If
        Else
            MsgBox("Erro Desconhecido, Por Favor Contacte o Técnico!")
            Exit Sub
        End If
        ' The grid is reloaded even after a reported error, so it shows what is actually in the
        ' database.
        CarregaQuadros()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If MsgBox("Deseja Eliminar o Quadro: " & TextBoxCodigo.Text, vbYesNo) = vbYes Then
            Dim Obj As New Obj_RstDesenho
            Dim ERRO As String = ""
            ' The id comes from LabelRstQuadro, which holds the row last clicked in the grid or
            ' "0" after Limpa.
            Obj.EliminaQuadro(CInt(LabelRstQuadro.Text), ERRO)
            If ERRO <> "" Then
                MsgBox("Erro ao Eliminar Quadro!" & vbNewLine & ERRO)
            End If
            Limpa()
            CarregaQuadros()
        End If
    End Sub

    Private Sub DataGridViewRstQuadros_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewRstQuadros.CellClick
        ' A row index of -1 comes from a header click, and it is skipped.
        If e.RowIndex >= 0 Then
            LabelRstQuadro.Text = DataGridViewRstQuadros.Rows.Item(e.RowIndex).Cells("ID").Value
            TextBoxCodigo.Text = DataGridViewRstQuadros.Rows.Item(e.RowIndex).Cells("codigo").Value
            TextBoxDescricao.Text = DataGridViewRstQuadros.Rows.Item(e.RowIndex).Cells("descricao").Value
            txtNumLinhas.Text = DataGridViewRstQuadros.Rows.Item(e.RowIndex).Cells("numLinhas").Value
            txtAngulo.Text = DataGridViewRstQuadros.Rows.Item(e.RowIndex).Cells("angulo").Value
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four text boxes and opens the on-screen keyboard modally only when
    ''' the global Teclado flag is set.
    ''' </summary>
    Private Sub TextBoxs_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxCodigo.MouseClick, TextBoxDescricao.MouseClick, txtNumLinhas.MouseClick, txtAngulo.MouseClick
        If Class_RstGlobais.Teclado = True Then
            Dim teclado As New FormRst2Keyboard
            teclado.ShowDialog()
            teclado.Dispose()
        End If
    End Sub


End Class

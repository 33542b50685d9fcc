' Maintains the language table USR_RST3_Idiomas from a single window: a grid lists every language
' and two text boxes edit one entry. On load, the texts are set first, then the grid columns are
' built from them, then the rows are read. Clicking a row copies its values and its id into the
' form, and the save button inserts or updates depending on that id. Every successful save reloads
' the grid, which also clears the form.
Imports System.Data.SqlClient
Imports BETRACEDLL

Public Class FormRstLinguas
    Dim col_abrev, col_lingua As String
    Dim msg_invalid As String
    ''' <summary>
    ''' Zero means the form holds a new language; any other value is the intId of the row last
    ''' clicked, and it makes the save an UPDATE.
    ''' </summary>
    Dim idLingua As Integer = 0

    Private Sub AtualizaFormTexts()
        ' The [FIELD] placeholder is replaced with the matching label text when validation fails
        ' in Button7_Click.
        msg_invalid = "[FIELD] inválido"
        col_abrev = "Abreviatura"
        col_lingua = "Lingua"
    End Sub

    Private Sub FormRstLinguas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AtualizaFormTexts()
        carregaGrelhaLinguas()
        carregaLinguas()
    End Sub

    Private Sub carregaGrelhaLinguas()
        dgvLingua.Columns.Add("col_id", "ID")
        dgvLingua.Columns.Add("col_abrev", col_abrev)
        dgvLingua.Columns.Add("col_lingua", col_lingua)

        ' Column 0 stays hidden but keeps intId so that dgvLingua_CellClick can read it back.
        dgvLingua.Columns("col_id").Visible = False

        dgvLingua.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        dgvLingua.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvLingua.ColumnHeadersDefaultCellStyle.Font = New Font("Calibri", 10)
    End Sub

    Private Sub carregaLinguas()
        dgvLingua.Rows.Clear()

        Dim conn As New SqlConnection(Class_RstGlobais.conexaolog)
        Dim cmd As New SqlCommand()

        Dim dr As SqlDataReader

        Try
            conn.Open()
            cmd.Connection = conn

            cmd.CommandText = "SELECT intId, strAbreviatura, strLingua, bitLinguaBase FROM USR_RST3_Idiomas ORDER BY strLingua"

            dr = cmd.ExecuteReader()

            ' The outer loop walks every result set the reader returns, and the inner loop adds
            ' each row of it.
            Do
                Do While dr.Read() = True      'há elementos
                    Try
                        dgvLingua.Rows.Add(dr.Item("intId"), dr.Item("strAbreviatura"), dr.Item("strLingua"))
                    Catch ex As Exception

                    End Try
                Loop
            Loop While dr.NextResult()

            dr.Close()

        Catch ex As Exception
            MsgBox("ERRO: " + ex.Message + vbCrLf + "SOURCE: " + ex.Source + vbCrLf + "DETAILS: " + ex.StackTrace)
        Finally
            conn.Close()
            dr = Nothing
            cmd = Nothing
            conn = Nothing
        End Try

        ' Clearing runs after every reload, so idLingua returns to 0 and the next save inserts
        ' unless a row is clicked again.
        limpaLingua()
    End Sub

    Private Sub limpaLingua()
        idLingua = 0
        txtAbreviatura.Text = ""
        txtLingua.Text = ""

        dgvLingua.ClearSelection()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        limpaLingua()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim msg As String = String.Empty

        ' Only an empty box is rejected, so a value of spaces passes this check.
        If txtAbreviatura.Text = "" Then
            msg = msg_invalid.Replace("[FIELD]", lblAbreviatura.Text)
            MsgBox(msg)
            txtAbreviatura.Focus()
            Exit Sub
        End If

        If txtLingua.Text = "" Then
            msg = msg_invalid.Replace("[FIELD]", lblLingua.Text)
            MsgBox(msg)
            txtLingua.Focus()
            Exit Sub
        End If

        Dim conn As New SqlConnection(Class_RstGlobais.conexaolog)
        Dim cmd As New SqlCommand()

        Try
            conn.Open()
            cmd.Connection = conn

            ' bitLinguaBase is 1 only for an abbreviation exactly equal to "PT", so "pt" stores 0;
            ' an update never changes this flag.
            If idLingua = 0 Then
                cmd.CommandText = "INSERT INTO USR_RST3_Idiomas (strAbreviatura, strLingua, bitLinguaBase) VALUES (@abrev, @lingua," &
                                  If(txtAbreviatura.Text = "PT", 1, 0) & ")"
            Else
                cmd.CommandText = "UPDATE USR_RST3_Idiomas SET strAbreviatura = @abrev, strLingua = @lingua WHERE intId = " & idLingua

            End If
            cmd.Parameters.AddWithValue("@abrev", txtAbreviatura.Text)
            cmd.Parameters.AddWithValue("@lingua", txtLingua.Text)

            cmd.ExecuteNonQuery()

            carregaLinguas()

        Catch ex As Exception
            MsgBox("ERRO: " + ex.Message + vbCrLf + "SOURCE: " + ex.Source + vbCrLf + "DETAILS: " + ex.StackTrace)
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Me.Close()
    End Sub

    Private Sub dgvLingua_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLingua.CellClick
        Dim rowIndex As Integer = e.RowIndex

        ' Clicks on the column header give a row index of -1 and are ignored.
        If rowIndex >= 0 Then
            ' Cells are read by position (0 id, 1 abbreviation, 2 language), matching the order in
            ' which carregaGrelhaLinguas adds the columns.
            idLingua = CInt(dgvLingua.Item(0, e.RowIndex).Value)
            txtAbreviatura.Text = CStr(dgvLingua.Item(1, e.RowIndex).Value)
            txtLingua.Text = CStr(dgvLingua.Item(2, e.RowIndex).Value)
        End If
    End Sub
End Class

' Looks up solidity-test header ids, the last batch number and a design's target ages in SQL
' Server, and drives the panels, field checks and result banner of the oven-exit form. Each lookup
' opens its own connection from Class_RstGlobais.conexao, closes it in Finally, and returns 0 or
' an empty string when no usable row is found. Two buttons choose the panels to show from the age
' and print labels. The stamped quantity is recomputed from the SSCC as the quantity is typed.
' TrataInfo and Timer1_Tick share the PanelnfoVisible flag so that each result message stays on
' screen for at least one full timer interval.
Imports BETRACEDLL

Partial Public Class Form2EstufaSaida
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by TrataInfo and cleared by Timer1_Tick, so that the first tick after a message only
    ''' clears it and the second tick hides the banner.
    ''' </summary>
    Dim PanelnfoVisible As Boolean

    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Panel14 As Panel
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Panel12 As Panel
    Friend WithEvents LabelIdade As Label
    Friend WithEvents LabelEstampado As Label
    Friend WithEvents LabelModo As Label

    ''' <summary>
    ''' Returns the IntId of a solidity header that matches article, machine and user, or 0. Null
    ''' arguments are sent as empty strings. Only the first row is read, and with no ORDER BY the
    ''' server decides which of several matching rows that is.
    ''' </summary>
    Private Function GetIdTesteSolidez(ByVal Artigo As String, ByVal Maq As String, ByVal User As String) As Integer

        Dim RstIdSolidez As Integer = 0

        Dim Conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        Dim Rstreader As SqlClient.SqlDataReader

        Try
            Conn.Open()
            cmd.Connection = Conn
            cmd.CommandText = "SELECT [IntId] FROM [M09_Solidez_Cab] WHERE [StrCodArtigo] = @Artigo AND [StrCodMaq] = @Maq AND [StrUser] = @User"
            cmd.Parameters.AddWithValue("@Artigo", If(Artigo, ""))
            cmd.Parameters.AddWithValue("@Maq", If(Maq, ""))
            cmd.Parameters.AddWithValue("@User", If(User, ""))
            Rstreader = cmd.ExecuteReader

            ' The return value of Read is ignored. HasRows alone decides whether there was a row,
            ' so a reader with no rows falls through to the Else branch.
            Rstreader.Read()

            If Rstreader.HasRows Then

                Try
                    ' The field is converted implicitly to Integer. A NULL IntId fails that
                    ' conversion, and the inner Catch turns it into 0.
                    RstIdSolidez = Rstreader("IntId")


                Catch ex As Exception
                    RstIdSolidez = 0
                End Try


            Else
                RstIdSolidez = 0

            End If

            Rstreader.Close()

        Catch ex As Exception
            ' A connection or query failure shows the message, source and stack trace, then
            ' returns the initial 0. Finally still closes the connection.
            MsgBox("Erro: " + ex.Message + vbLf + "Fonte:" + ex.Source + vbLf + "Detalhe:" + ex.StackTrace)
        Finally
            Conn.Close()
        End Try

        Return RstIdSolidez

    End Function

    ''' <summary>
    ''' Same lookup as GetIdTesteSolidez, but without the user filter, so a header from any user for
    ''' that article and machine matches.
    ''' </summary>
    Private Function GetIdTesteSolidezPartida(ByVal artigo As String, ByVal maq As String) As Integer

        Dim RstIdSolidez As Integer = 0

        Dim Conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        Dim Rstreader As SqlClient.SqlDataReader

        Try
            Conn.Open()
            cmd.Connection = Conn
            cmd.CommandText = "SELECT [IntId] FROM [M09_Solidez_Cab] WHERE [StrCodArtigo] = @Artigo AND [StrCodMaq] = @Maq"
            cmd.Parameters.AddWithValue("@Artigo", If(artigo, ""))
            cmd.Parameters.AddWithValue("@Maq", If(maq, ""))
            Rstreader = cmd.ExecuteReader

            Rstreader.Read()

            If Rstreader.HasRows Then

                Try
                    RstIdSolidez = Rstreader("IntId")


                Catch ex As Exception
                    RstIdSolidez = 0
                End Try


            Else
                RstIdSolidez = 0

            End If

            Rstreader.Close()

        Catch ex As Exception
            MsgBox("Erro: " + ex.Message + vbLf + "Fonte:" + ex.Source + vbLf + "Detalhe:" + ex.StackTrace)
        Finally
            Conn.Close()
        End Try

        Return RstIdSolidez

    End Function


    ''' <summary>
    ''' Returns the highest IntNumPartida for article and machine. For example, if batches 1, 2 and
    ''' 5 exist, it returns 5.
    ''' </summary>
    Private Function GetLastNumPartida(ByVal artigo As String, ByVal maq As String) As Integer

        Dim rstnumPartida As Integer = 0

        Dim Conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        Dim Rstreader As SqlClient.SqlDataReader

        Try
            Conn.Open()
            cmd.Connection = Conn
            cmd.CommandText = "SELECT MAX([IntNumPartida]) AS 'LastNumPart' FROM [M09_Solidez_Cab] WHERE [StrCodArtigo] = @Artigo AND [StrCodMaq] = @Maq"
            cmd.Parameters.AddWithValue("@Artigo", If(artigo, ""))
            cmd.Parameters.AddWithValue("@Maq", If(maq, ""))
            Rstreader = cmd.ExecuteReader

            Rstreader.Read()

            ' MAX with no GROUP BY always yields exactly one row, so HasRows is true even when
            ' nothing matches. The value is then NULL, its conversion throws, and the inner Catch
            ' returns 0. A result of 0 therefore means no previous batch.
            If Rstreader.HasRows Then

                Try
                    rstnumPartida = Rstreader("LastNumPart")

                Catch ex As Exception
                    rstnumPartida = 0
                End Try


            Else
                rstnumPartida = 0

            End If

            Rstreader.Close()

        Catch ex As Exception
            MsgBox("Erro: " + ex.Message + vbLf + "Fonte:" + ex.Source + vbLf + "Detalhe:" + ex.StackTrace)
        Finally
            Conn.Close()
        End Try

        Return rstnumPartida

    End Function


    ''' <summary>
    ''' Uses the article code as a design code in T030_DesenhosCab and returns StrTargetIdades. It
    ''' returns "" when there is no row, when the value is NULL (the conversion throws and is
    ''' caught), or when the query fails.
    ''' </summary>
    Private Function GetTargetIdadeDesenho(ByVal artigo As String) As String

        Dim RstIdade As String = ""

        Dim Conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        Dim Rstreader As SqlClient.SqlDataReader

        Try
            Conn.Open()
            cmd.Connection = Conn
            cmd.CommandText = "SELECT [StrTargetIdades] FROM [T030_DesenhosCab] WHERE [StrCodDesenho] = @Artigo"
            cmd.Parameters.AddWithValue("@Artigo", If(artigo, ""))
            Rstreader = cmd.ExecuteReader

            Rstreader.Read()

            If Rstreader.HasRows Then

                Try
                    RstIdade = Rstreader("StrTargetIdades")

                Catch ex As Exception
                    RstIdade = ""
                End Try


            Else
                RstIdade = ""

            End If

            Rstreader.Close()

        Catch ex As Exception
            MsgBox("Erro: " + ex.Message + vbLf + "Fonte:" + ex.Source + vbLf + "Detalhe:" + ex.StackTrace)
        Finally
            Conn.Close()
        End Try

        Return RstIdade

    End Function


    ''' <summary>
    ''' Sets the mode to "Humido" and picks which six panels show from two labels. For "- 3" with
    ''' fluorescent print, all six show. For "+ 3" with fluorescent print, Panel14 and Panel18 stay
    ''' hidden. Plain "Estampado" hides all six for either age. Any other combination of label texts
    ''' leaves the panels as they were.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        LabelModo.Text = "Humido"


        TableLayoutPanel3.Visible = True

        If LabelIdade.Text = "- 3" Then
            If LabelEstampado.Text = "Estampado" Then
                Panel12.Visible = False
                Panel13.Visible = False
                Panel14.Visible = False
                Panel15.Visible = False

                Panel17.Visible = False
                Panel18.Visible = False
            ElseIf LabelEstampado.Text = "Estampado Florescente" Then
                Panel12.Visible = True
                Panel13.Visible = True
                Panel14.Visible = True
                Panel15.Visible = True

                Panel17.Visible = True
                Panel18.Visible = True
            End If
        ElseIf LabelIdade.Text = "+ 3" Then
            If LabelEstampado.Text = "Estampado" Then
                Panel12.Visible = False
                Panel13.Visible = False
                Panel14.Visible = False
                Panel15.Visible = False

                Panel17.Visible = False
                Panel18.Visible = False
            ElseIf LabelEstampado.Text = "Estampado Florescente" Then
                Panel12.Visible = True
                Panel13.Visible = True
                Panel14.Visible = False
                Panel15.Visible = True

                Panel17.Visible = True
                Panel18.Visible = False
            End If
        End If
        TableLayoutPanel3.Visible = True
    End Sub

    ''' <summary>
    ''' Same visibility table as Button13_Click, with mode "Seco". The two handlers differ only in
    ''' the mode text, so a change to the table has to be made in both.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        LabelModo.Text = "Seco"

        TableLayoutPanel3.Visible = True

        If LabelIdade.Text = "- 3" Then
            If LabelEstampado.Text = "Estampado" Then
                Panel12.Visible = False
                Panel13.Visible = False
                Panel14.Visible = False
                Panel15.Visible = False

                Panel17.Visible = False
                Panel18.Visible = False
            ElseIf LabelEstampado.Text = "Estampado Florescente" Then
                Panel12.Visible = True
                Panel13.Visible = True
                Panel14.Visible = True
                Panel15.Visible = True

                Panel17.Visible = True
                Panel18.Visible = True
            End If
        ElseIf LabelIdade.Text = "+ 3" Then
            If LabelEstampado.Text = "Estampado" Then
                Panel12.Visible = False
                Panel13.Visible = False
                Panel14.Visible = False
                Panel15.Visible = False

                Panel17.Visible = False
                Panel18.Visible = False
            ElseIf LabelEstampado.Text = "Estampado Florescente" Then
                Panel12.Visible = True
                Panel13.Visible = True
                Panel14.Visible = False
                Panel15.Visible = True

                Panel17.Visible = True
                Panel18.Visible = False
            End If
        End If
        TableLayoutPanel3.Visible = True
    End Sub

    ''' <summary>
    ''' Shows the recovered-quantity form modally and blocks until it closes. Nothing is read back
    ''' from it.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim f = New FormRst3QuantidadeRecuperada
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' When ValidaMaq returns False for the entered machine, the box is cleared as focus leaves it,
    ''' so the operator has to re-enter the value.
    ''' </summary>
    Private Sub TextBoxMaq1_Leave(sender As Object, e As EventArgs) Handles TextBoxMaq1.Leave
        Dim obj As New Obj_RstMovProducao

        If obj.ValidaMaq(TextBoxMaq1.Text) = False Then
            TextBoxMaq1.Text = ""
        End If

    End Sub

    Private Sub TextBoxMaq2_Leave(sender As Object, e As EventArgs) Handles TextBoxMaq2.Leave
        Dim obj As New Obj_RstMovProducao

        If obj.ValidaMaq(TextBoxMaq2.Text) = False Then
            TextBoxMaq2.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Same leave-time check for the user code, through ValidaUtilizador.
    ''' </summary>
    Private Sub TextBoxUser1_Leave(sender As Object, e As EventArgs) Handles TextBoxUser1.Leave

        Dim obj As New Obj_RstMovProducao

        If obj.ValidaUtilizador(TextBoxUser1.Text) = False Then
            TextBoxUser1.Text = ""
        End If

    End Sub

    Private Sub TextBoxUser2_Leave(sender As Object, e As EventArgs) Handles TextBoxUser2.Leave


        Dim obj As New Obj_RstMovProducao

        If obj.ValidaUtilizador(TextBoxUser2.Text) = False Then
            TextBoxUser2.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Runs on every keystroke, and each time queries the database for the SSCC's nonconformities.
    ''' For example, typing 120 with a summed nonconformity of 8 shows 128. A non-numeric entry
    ''' makes CInt throw; the empty Catch swallows it and leaves the previous total showing. With no
    ''' SSCC the total is reset to "0". An empty quantity leaves the total unchanged.
    ''' </summary>
    Private Sub TextBoxQtd_TextChanged(sender As Object, e As EventArgs) Handles TextBoxQtd.TextChanged


        If TextBoxSSCC.Text <> "" Then

            If TextBoxQtd.Text <> "" Then
                Try

                    Dim TotQtd As Integer = CInt(TextBoxQtd.Text) + getQtdNC_Estampada()

                    ' The Integer is converted implicitly to text for the box.
                    TextBoxQTDEstampada.Text = TotQtd


                Catch ex As Exception

                End Try

            End If
        Else
            TextBoxQTDEstampada.Text = "0"
        End If

    End Sub
    ''' <summary>
    ''' Sums the nonconformity quantity for the SSCC over rows with bitNaoEstampado = 0. With no
    ''' matching rows, SUM gives NULL and 0 is returned. Any failure, including a connection error,
    ''' shows a message box and returns 0.
    ''' </summary>
    Private Function getQtdNC_Estampada() As Integer
        Dim Conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        Dim Qtd As Integer = 0

        Try
            Conn.Open()
            cmd.Connection = Conn
            cmd.CommandText = "SELECT SUM(intQtdNaoConf) AS qtd FROM View_ListaNaoConformidadesSSCC WHERE strSSCC = @SSCC AND bitNaoEstampado = 0 "
            ' The SSCC is read from the text box when the call runs, so the result depends on the
            ' form's state at that moment.
            cmd.Parameters.AddWithValue("@SSCC", TextBoxSSCC.Text)
            Dim Rstreader As SqlClient.SqlDataReader

            Rstreader = cmd.ExecuteReader

            Rstreader.Read()

            If Not IsDBNull(Rstreader("qtd")) Then Qtd = CInt(Rstreader("qtd"))

            Rstreader.Close()

        Catch ex As Exception
            MsgBox("Erro: " + ex.Message + vbLf + "Fonte:" + ex.Source + vbLf + "Detalhe:" + ex.StackTrace)
        Finally
            Conn.Close()
            cmd = Nothing
            Conn = Nothing
        End Try

        Return Qtd
    End Function
    ''' <summary>
    ''' Same query as getQtdNC_Estampada, but the rows are filtered on bitExterno = 0. Any failure
    ''' is swallowed and returns 0.
    ''' </summary>
    Private Function getQtdNC_Interna() As Integer
        Dim Conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        Dim Qtd As Integer = 0

        Try
            Conn.Open()
            cmd.Connection = Conn
            cmd.CommandText = "SELECT SUM(intQtdNaoConf) AS qtd FROM View_ListaNaoConformidadesSSCC WHERE strSSCC = @SSCC AND bitExterno = 0 "
            cmd.Parameters.AddWithValue("@SSCC", TextBoxSSCC.Text)
            Dim Rstreader As SqlClient.SqlDataReader

            Rstreader = cmd.ExecuteReader

            Rstreader.Read()

            ' There is no DBNull check here. When no rows match, SUM is NULL and CInt throws,
            ' which the empty Catch turns into the initial 0, the same result as an explicit check
            ' would give.
            Qtd = CInt(Rstreader("qtd"))

            Rstreader.Close()

        Catch ex As Exception

        Finally
            Conn.Close()
            cmd = Nothing
            Conn = Nothing
        End Try

        Return Qtd
    End Function

    ''' <summary>
    ''' Timer1_Tick hides the banner in two phases. If a message was posted since the last tick,
    ''' this tick only clears the flag. Otherwise it hides the panel, clears the label and stops the
    ''' timer. A message therefore stays up between one and two intervals, depending on when in the
    ''' cycle it arrived.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        If PanelnfoVisible Then
            PanelnfoVisible = False
        Else
            PanelResultado.Visible = False
            Timer1.Enabled = False
            LabelInfoResult.Visible = False
            LabelInfoResult.Text = ""
            PanelnfoVisible = False
        End If



    End Sub
    ''' <summary>
    ''' TrataInfo shows the result banner. Type 1 is green with "OK" as the default text. Type 2 is
    ''' light blue with a default already-produced message. Type 3 is salmon with a default
    ''' not-started message. Type 4 is light blue and shows the message as given, even when it is
    ''' empty. A supplied message replaces the default text. Any other type keeps the previous text
    ''' and colour, but still shows the panel.
    ''' </summary>
    Private Sub TrataInfo(tipo As Integer, Optional ByVal mensagem As String = "")

        ' Raising the flag before enabling the timer makes the next tick skip hiding the banner.
        ' Without it, a message shown just before a tick would disappear almost at once.
        PanelnfoVisible = True
        Select Case tipo

            Case 1

                If mensagem = "" Then
                    'Registo inserido (Verde)
                    LabelInfoResult.Text = "OK"
                Else
                    LabelInfoResult.Text = mensagem
                End If


                PanelResultado.BackColor = Color.LightGreen


            Case 2

                If mensagem = "" Then
                    'Registo já Existente

                    LabelInfoResult.Text = "Lote Já Produzido"
                Else
                    LabelInfoResult.Text = mensagem
                End If

                PanelResultado.BackColor = Color.LightBlue

            Case 3
                If mensagem = "" Then
                    LabelInfoResult.Text = "Lote sem inicio de Produção na Estampagem."
                Else
                    LabelInfoResult.Text = mensagem
                End If

                PanelResultado.BackColor = Color.LightSalmon

            Case 4

                LabelInfoResult.Text = mensagem
                PanelResultado.BackColor = Color.LightBlue


        End Select

        PanelResultado.Visible = True
        LabelInfoResult.Visible = True
        ' Enabling the timer starts the tick sequence that eventually hides the banner again.
        Timer1.Enabled = True

    End Sub

End Class

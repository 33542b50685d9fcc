' A dialog that works out a per-unit reference weight for one article size from a scale reading,
' then saves it to the database. A timer keeps reading the shared scale weight from
' FormRst0Principal. It subtracts a base weight, captured by clicking the base label, and divides
' by the quantity typed on an on-screen keypad. Saving parses the displayed result and updates
' fltPesoReferencia for the row matching codPeca. The dialog closes with DialogResult.OK only when
' at least one row changed.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports BETRACEDLL

Public Class FormPesoReferenciaCalculo

    ''' <summary>
    ''' Key used in the WHERE clause of the save; both constructors set it.
    ''' </summary>
    Public codPeca As String = String.Empty
    ''' <summary>
    ''' Set only by the first constructor.
    ''' </summary>
    Public encomenda As String = String.Empty

    Public Sub New(codPeca As String, encomenda As String, tamanho As String)

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        Me.codPeca = codPeca
        Me.encomenda = encomenda
        Me.LabelTamanho.Text = tamanho


    End Sub

    ''' <summary>
    ''' Overload that pre-fills the quantity; with the first overload, the quantity is entered on
    ''' the keypad instead.
    ''' </summary>
    Public Sub New(codPeca As String, qtd As Double, tamanho As String)

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        Me.codPeca = codPeca
        ' The Double is converted implicitly to text, so 12 shows as "12".
        Me.TextBoxQtd.Text = qtd
        Me.LabelTamanho.Text = tamanho

    End Sub



    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Dim pesoReferencia As Double
        Dim resultado As Integer

        Try
            ' Non-numeric text makes CDbl throw, and the outer handler shows the validation
            ' message.
            pesoReferencia = CDbl(TextBoxPesoRef.Text)

            ' Zero or negative weights are rejected before any connection is opened.
            If pesoReferencia <= 0 Then
                XtraMessageBox.Show("Ocorreu algum erro ao gravar. O peso não é permitido.", "Erro", MessageBoxButtons.OK)
                Exit Sub
            End If

            Try
                Using Con As New SqlConnection(Class_RstGlobais.conexao)

                Con.Open()

                ' Parameters keep the values out of the SQL text. Every row with this sub-article
                ' code is updated, so resultado can be greater than 1.
                Dim cmdUpdate As New SqlCommand("UPDATE [dbo].[T99_0204_SubArtTam] SET fltPesoReferencia = @PesoReferencia WHERE StrCodSubArtigo = @CodArtigo", Con)

                cmdUpdate.Parameters.AddWithValue("@PesoReferencia", pesoReferencia)
                cmdUpdate.Parameters.AddWithValue("@CodArtigo", codPeca)

                resultado = cmdUpdate.ExecuteNonQuery()
                Con.Close()
                End Using

            Catch ex As Exception
                ' Rethrown to the outer handler, so any database failure ends in the same generic
                ' message and resultado is never checked.
                Throw ex
            End Try

        Catch ex As Exception
            XtraMessageBox.Show("Ocorreu algum erro ao gravar. Valide se todos os campos são válidos.", "Erro", MessageBoxButtons.OK)
            Exit Sub
        End Try

        ' A count of zero means no row matched codPeca, and the dialog stays open for another try.
        If resultado <> 0 Then

            ' Tells the caller of ShowDialog that the save succeeded.
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Else

            XtraMessageBox.Show("Ocorreu algum erro ao gravar. Nenhum registo na base de dados foi alterado.", "Erro", MessageBoxButtons.OK)

        End If

    End Sub

    ''' <summary>
    ''' Runs on each tick. Example: scale 1.2500, base 0.2500 and quantity 4 give (1.25 - 0.25) / 4
    ''' = 0.25. Non-numeric base or quantity text throws and shows NaN.
    ''' </summary>
    Private Sub TimerBalanca_Tick(sender As Object, e As EventArgs) Handles TimerBalanca.Tick

        Dim pesoBalanca = CDbl(FormRst0Principal.PesoBalanca)
        Me.TextBoxPeso.Text = FormatNumber(pesoBalanca, 4)

        Dim pesoReferencia As Double
        Try
            pesoReferencia = (pesoBalanca - CDbl(TextBoxPesoBase.Text)) / CDbl(TextBoxQtd.Text)
        Catch
            Me.TextBoxPesoRef.Text = "NaN"
            Exit Sub
        End Try
        ' A quantity of 0 gives infinity in Double division, and that is caught here. A scale
        ' reading at or below the base gives a non-positive result, which also shows NaN.
        If pesoReferencia <= 0 OrElse Double.IsInfinity(pesoReferencia) Then
            Me.TextBoxPesoRef.Text = "NaN"
            Exit Sub
        Else
            Me.TextBoxPesoRef.Text = pesoReferencia
        End If

    End Sub


    ''' <summary>
    ''' Captures the current scale reading as the base weight, formatted to 4 decimals, for the
    ''' timer to subtract.
    ''' </summary>
    Private Sub LabelPesoBase_Click(sender As Object, e As EventArgs) Handles LabelPesoBase.Click

        Dim pesoBalanca = CDbl(FormRst0Principal.PesoBalanca)
        Me.TextBoxPesoBase.Text = FormatNumber(pesoBalanca, 4)

    End Sub

    ''' <summary>
    ''' Keypad digit button; every digit button follows the same pattern. Empty or zero-valued text
    ''' is replaced rather than appended to, so leading zeros never build up: "0" then 0 stays "0",
    ''' while "12" then 0 becomes "120".
    ''' </summary>
    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click

        If TextBoxQtd.Text = "" Then
            TextBoxQtd.Text = 0
        ElseIf CDbl(TextBoxQtd.Text) = 0 Then
            TextBoxQtd.Text = 0
        Else
            TextBoxQtd.Text = TextBoxQtd.Text & 0
        End If

    End Sub

    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click

        If TextBoxQtd.Text = "" Then
            TextBoxQtd.Text = 1
        ElseIf CDbl(TextBoxQtd.Text) = 0 Then
            TextBoxQtd.Text = 1
        Else
            TextBoxQtd.Text = TextBoxQtd.Text & 1
        End If

    End Sub

    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        If TextBoxQtd.Text = "" Then
            TextBoxQtd.Text = 2
        ElseIf CDbl(TextBoxQtd.Text) = 0 Then
            TextBoxQtd.Text = 2
        Else
            TextBoxQtd.Text = TextBoxQtd.Text & 2
        End If
    End Sub

    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click

        If TextBoxQtd.Text = "" Then
            TextBoxQtd.Text = 3
        ElseIf CDbl(TextBoxQtd.Text) = 0 Then
            TextBoxQtd.Text = 3
        Else
            TextBoxQtd.Text = TextBoxQtd.Text & 3
        End If

    End Sub

    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        If TextBoxQtd.Text = "" Then
            TextBoxQtd.Text = 4
        ElseIf CDbl(TextBoxQtd.Text) = 0 Then
            TextBoxQtd.Text = 4
        Else
            TextBoxQtd.Text = TextBoxQtd.Text & 4
        End If
    End Sub

    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        If TextBoxQtd.Text = "" Then
            TextBoxQtd.Text = 5
        ElseIf CDbl(TextBoxQtd.Text) = 0 Then
            TextBoxQtd.Text = 5
        Else
            TextBoxQtd.Text = TextBoxQtd.Text & 5
        End If
    End Sub

    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        If TextBoxQtd.Text = "" Then
            TextBoxQtd.Text = 6
        ElseIf CDbl(TextBoxQtd.Text) = 0 Then
            TextBoxQtd.Text = 6
        Else
            TextBoxQtd.Text = TextBoxQtd.Text & 6
        End If
    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click

        If TextBoxQtd.Text = "" Then
            TextBoxQtd.Text = 7
        ElseIf CDbl(TextBoxQtd.Text) = 0 Then
            TextBoxQtd.Text = 7
        Else
            TextBoxQtd.Text = TextBoxQtd.Text & 7
        End If

    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        If TextBoxQtd.Text = "" Then
            TextBoxQtd.Text = 8
        ElseIf CDbl(TextBoxQtd.Text) = 0 Then
            TextBoxQtd.Text = 8
        Else
            TextBoxQtd.Text = TextBoxQtd.Text & 8
        End If
    End Sub

    ''' <summary>
    ''' Same as the other digit buttons, but a CDbl failure on non-numeric text is swallowed here.
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        Try
            If TextBoxQtd.Text = "" Then
                TextBoxQtd.Text = 9
            ElseIf CDbl(TextBoxQtd.Text) = 0 Then
                TextBoxQtd.Text = 9
            Else
                TextBoxQtd.Text = TextBoxQtd.Text & 9
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Resets the quantity to 0, which the next digit press replaces.
    ''' </summary>
    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        TextBoxQtd.Text = 0
    End Sub

    ''' <summary>
    ''' Backspace: drops the last character, so "125" becomes "12". A zero value is left unchanged.
    ''' Empty text makes CDbl throw, and the empty catch leaves the box as it is.
    ''' </summary>
    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
        Dim Valor As String = Me.TextBoxQtd.Text

        Try
            If CDbl(Valor) = 0 Then

            ElseIf Valor = "" Then
                Me.TextBoxQtd.Text = 0
                Valor = 0
            Else
                TextBoxQtd.Text = Microsoft.VisualBasic.Left(Valor, Valor.Length - 1)
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class

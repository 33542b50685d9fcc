' Handles events on a parts form. The print button reads one row from View_ImprimeFormularioPecas,
' matching the selected drawing, the client reference and the ERP label text. It copies that row
' into FormRst9FormPecas and shows that form. Leaving the client-reference combo reloads the
' drawing data and size lists, and uses the shared validCount flag to offer trimming a trailing
' space. Other handlers load the year combo on startup, reload drawings when the year changes, and
' toggle the pieces-per-hour box.
Imports System.Data.SqlClient

Partial Public Class FormRst3Pecas
    Inherits System.Windows.Forms.Form

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Only an empty drawing code stops here; an empty client reference just makes the query
        ' match no row.
        If ComboBoxCodDesenho.Text = "" Then
            MsgBox("Selecione o desenho.")
            Exit Sub
        End If
        Dim mySqlConnection As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim ClienteId As String = ""
        Dim ClienteNome As String = ""
        Dim DesenhoId As String = ""
        Dim ArtigoId As String = ""
        Dim DscDesenho As String = ""
        Dim Largura As String = ""
        Dim Altura As String = ""
        Dim Obs As String = ""
        Dim RefErp As String = ""
        Try
            mySqlConnection.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = mySqlConnection
            cmd.CommandText = "SELECT " _
                & "[StrCodCliente]," _
                & "[ClienteNome]," _
                & "[StrCodDesenho]," _
                & "[StrCodArtigoCliente]," _
                & "[StrDescricaoDesenho]," _
                & "[FltLargura]," _
                & "[FltAltura]," _
                & "[StrReferenciaERP]," _
                & "[StrObs] FROM [View_ImprimeFormularioPecas] WHERE [StrCodDesenho] = @CodDesenho AND [StrCodArtigoCliente] = @RefCliente AND [StrReferenciaERP] = @RefErp"
            cmd.Parameters.AddWithValue("@CodDesenho", ComboBoxCodDesenho.Text)
            cmd.Parameters.AddWithValue("@RefCliente", ComboBoxRefCli.Text)
            ' The ERP reference filter comes from a label on this form, not from an input control.
            cmd.Parameters.AddWithValue("@RefErp", LabelRstCodDesenho.Text)
            Dim reader As SqlDataReader
            reader = cmd.ExecuteReader()
            ' Only the first matching row is read. With no match, nothing is shown and no message
            ' appears.
            reader.Read()
            If reader.HasRows Then
                Try
                    ' A NULL in any of these columns throws on conversion to String. The message
                    ' is shown, and the fields after it stay as they were, usually "".
                    ClienteId = reader.Item("StrCodCliente")
                    ClienteNome = reader.Item("ClienteNome")
                    DesenhoId = reader.Item("StrCodDesenho")
                    ArtigoId = reader.Item("StrCodArtigoCliente")
                    DscDesenho = reader.Item("StrDescricaoDesenho")
                    Largura = reader.Item("FltLargura")
                    Altura = reader.Item("FltAltura")
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                Try
                    ' A NULL observation is silently left as "".
                    Obs = reader.Item("StrObs")
                Catch ex As Exception
                End Try
                Try
                    ' If the ERP reference cannot be read, the client reference text is used for
                    ' the second barcode instead.
                    RefErp = reader.Item("StrReferenciaERP")
                Catch ex As Exception
                    RefErp = ComboBoxRefCli.Text
                End Try

                ' The preview gets this form's Image object itself, not a copy.
                FormRst9FormPecas.PictureBoxDesenho.Image = PictureBoxDesenho.Image
                FormRst9FormPecas.PictureBoxDesenho.SizeMode = PictureBoxSizeMode.Zoom
                FormRst9FormPecas.PictureBoxDesenho.Refresh()
                FormRst9FormPecas.LabelRstCodCliente.Text = ClienteId
                FormRst9FormPecas.LabelRstNomeCliente.Text = ClienteNome
                FormRst9FormPecas.LabelRstCodDesenho.Text = DesenhoId
                FormRst9FormPecas.LabelRstRefCliente.Text = ArtigoId
                FormRst9FormPecas.LabelRstDescricao.Text = DscDesenho
                FormRst9FormPecas.LabelAltura.Text = Altura
                FormRst9FormPecas.LabelLargura.Text = Largura
                FormRst9FormPecas.LabelObservacao.Text = Obs
                FormRst9FormPecas.BarcodeProfessional1.Code = DesenhoId
                FormRst9FormPecas.BarcodeProfessional2.Code = RefErp
                ' Missing or zero dimensions hide the drawing barcode and show the approval label.
                ' For example, Largura "0" takes the first branch, while "12.5" with a non-zero
                ' height takes the else branch.
                If Largura = "" OrElse Altura = "" OrElse Largura = 0 OrElse Altura = 0 Then
                    FormRst9FormPecas.BarcodeProfessional1.Visible = False
                    FormRst9FormPecas.LabelAPROVACAO.Visible = True
                Else
                    FormRst9FormPecas.BarcodeProfessional1.Visible = True
                    FormRst9FormPecas.LabelAPROVACAO.Visible = False
                End If

                '.......................................montagem do relatório
                FormRst9FormPecas.Show()
            End If
            reader.Close()
        Catch ex As Exception
            MsgBox("Erro ao ler dados do desenho, por favor tente novamente." & vbNewLine & "Erro: " & ex.Message & vbNewLine & "Source: " & ex.Source & vbNewLine & "Detalhes: " & ex.StackTrace)
        Finally
            ' Runs on both success and error, so the connection never stays open after the click.
            mySqlConnection.Close()
        End Try
    End Sub


    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            ' The pieces-per-hour box is editable only while CheckBox3 is checked.
            TextBoxQtdPecasHora.Enabled = True
        Else
            TextBoxQtdPecasHora.Enabled = False
        End If
    End Sub

    Private Sub ComboBoxRefCli_Leave(sender As Object, e As EventArgs) Handles ComboBoxRefCli.Leave
        ' Drawing data is cleared before reloading, so a reference that matches nothing leaves the
        ' fields empty.
        LimpaDadosDesenho()
        CarregaDesenhoByRef()
        CarregaListagemTamanhos()
        CarregaListaTamanhos()
        ' validCount makes the prompt alternate. Leaving with a trailing space while it is 0 asks
        ' and sets it to 1, and the next Leave only resets it to 0.
        If validCount = 0 Then
            If ComboBoxRefCli.Text.EndsWith(" ") Then
                Dim msg As Integer = MsgBox("A referência de cliente termina com 'espaço', deseja remover esse espaço?", vbYesNo, "Be-Trace")
                If (msg = vbYes) Then
                    ' Removes just one trailing character, so "ABC  " becomes "ABC ".
                    ComboBoxRefCli.Text = ComboBoxRefCli.Text.Remove(ComboBoxRefCli.Text.Length - 1)
                End If
                validCount = 1
            End If
        Else
            validCount = 0
        End If
    End Sub

    Private Sub FormRst3Pecas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only the year combo is filled at load; drawings follow from its selection.
        CarregaComboboxAno()
    End Sub

    Private Sub Cb_Ano_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cb_Ano.SelectedIndexChanged
        ' Each change of selected year reloads the client's drawing list.
        CarregaDesenhosCliente()
    End Sub
End Class

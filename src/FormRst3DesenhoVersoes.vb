''' <summary>
''' The designs of a customer and the versions of each: the design image and, per version,
''' whether it is approved, ordered and finalised. The selected version can be finalised, made
''' the design's ordered version or no longer ordered. LoadDesenhoExterno opens it on a design.
''' </summary>
Public Class FormRst3DesenhoVersoes

    Private Sub FormRst3DesenhoVersoes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBoxCliente.DisplayMember = "Nome"
        ComboBoxCliente.ValueMember = "Codigo"
        ' Codes are cast to text so SelectedValue is a string, which is what LoadDesenhoExterno
        ' assigns and what is passed as @Cliente.
        ComboBoxCliente.DataSource = Tabela("SELECT CAST(intCodigo AS nvarchar(20)) AS Codigo, CAST(intCodigo AS nvarchar(20)) + ' - ' + strNome AS Nome FROM View_ListaClientesDesenho ORDER BY intCodigo")
    End Sub

    ''' <summary>
    ''' Selects the customer cliente (its code) and its design codDesenho.
    ''' </summary>
    Public Sub LoadDesenhoExterno(cliente As String, codDesenho As String)
        ' Changing the customer runs SelectedIndexChanged, which reloads the design grid before
        ' the loop searches it.
        ComboBoxCliente.SelectedValue = cliente
        For Each linha As DataGridViewRow In DataGridViewDesenhos.Rows
            ' If no code matches, the current design row is left as the reload set it.
            If CStr(linha.Cells("CodDesenho").Value) = codDesenho Then
                ' Setting the current cell raises SelectionChanged, which loads this design's
                ' versions.
                DataGridViewDesenhos.CurrentCell = linha.Cells("CodDesenho")
                Exit For
            End If
        Next
    End Sub

    Private Sub ComboBoxCliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCliente.SelectedIndexChanged
        DataGridViewDesenhos.Rows.Clear()
        ' With no customer selected, the design grid stays empty.
        If ComboBoxCliente.SelectedIndex < 0 Then Exit Sub
        For Each r As DataRow In Tabela("SELECT IntIdDesenho, StrCodDesenho, StrDescricaoDesenho FROM View_ListaDesenhosAtivos WHERE StrCodCliente = @Cliente ORDER BY StrCodDesenho",
                                        "@Cliente", Convert.ToString(ComboBoxCliente.SelectedValue)).Rows
            ' Cells are added in the order IdDesenho, CodDesenho, Descricao, and other methods
            ' read them by those column names.
            DataGridViewDesenhos.Rows.Add(r("IntIdDesenho"), r("StrCodDesenho").ToString, r("StrDescricaoDesenho").ToString)
        Next
        ' The versions are reloaded here as well, so the version grid and image follow the new
        ' current design row.
        CarregaVersoes()
    End Sub

    Private Sub DataGridViewDesenhos_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewDesenhos.SelectionChanged
        ' Closing the screen clears the selection while the grids are being disposed.
        If Disposing OrElse IsDisposed Then Exit Sub
        CarregaVersoes()
    End Sub

    Private Sub CarregaVersoes()
        DataGridViewVersoes.Rows.Clear()
        Dim desenho As DataGridViewRow = DataGridViewDesenhos.CurrentRow
        ' When there is no current design, for example when the customer has no designs, the label
        ' and image are cleared and the version grid stays empty.
        If desenho Is Nothing Then
            LabelDesenho.Text = ""
            PictureBoxDesenho.Image = Nothing
            Exit Sub
        End If
        LabelDesenho.Text = desenho.Cells("CodDesenho").Value & " - " & desenho.Cells("Descricao").Value
        Dim imagem As String = Class_RstGlobais.getImageLocation(desenho.Cells("CodDesenho").Value)
        ' If the image file is missing, the picture stays empty, and then the double-click viewer
        ' does nothing.
        PictureBoxDesenho.Image = If(IO.File.Exists(imagem), Class_RstGlobais.getImageFromFile(imagem), Nothing)
        For Each r As DataRow In Tabela("SELECT IntIdVersao, ChrTipo, IntNumVersao, StrDescritivoVersao, StrObsVersao, BitVersaoAprovada, BitVersaoEncomendada, BitVersaoFinalizada " &
                                        "FROM View_ListaVersoesDesenho WHERE IntIdDesenho = @Id ORDER BY IntNumVersao", "@Id", CInt(desenho.Cells("IdDesenho").Value)).Rows
            ' The version is shown as the type followed by the number, so type "V" with number 3
            ' gives "V3". The flags go through Sim, so null bits show as unchecked.
            DataGridViewVersoes.Rows.Add(r("IntIdVersao"), r("ChrTipo").ToString & r("IntNumVersao").ToString, r("StrDescritivoVersao").ToString, r("StrObsVersao").ToString,
                                         Sim(r("BitVersaoAprovada")), Sim(r("BitVersaoEncomendada")), Sim(r("BitVersaoFinalizada")))
        Next
    End Sub

    ''' <summary>
    ''' One handler serves all three buttons. The clicked button is found by reference, and its
    ''' caption is used in the confirmation question.
    ''' </summary>
    Private Sub Versao_Click(sender As Object, e As EventArgs) Handles ButtonFinalizar.Click, ButtonEncomendar.Click, ButtonDesencomendar.Click
        Dim desenho As DataGridViewRow = DataGridViewDesenhos.CurrentRow
        Dim versao As DataGridViewRow = DataGridViewVersoes.CurrentRow
        ' Both a design and a version must be selected.
        If desenho Is Nothing OrElse versao Is Nothing Then
            MsgBox("Selecione a versão.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Dim botao As Button = CType(sender, Button)
        If MsgBox(botao.Text & " a versão " & versao.Cells("Versao").Value & "?", MsgBoxStyle.YesNo, "Be-Trace") <> MsgBoxResult.Yes Then Exit Sub

        Dim idDesenho As Integer = CInt(desenho.Cells("IdDesenho").Value)
        Dim idVersao As Object = versao.Cells("IdVersao").Value
        Dim erro As String = String.Empty
        Dim obj As New Obj_RstDesenho
        If botao Is ButtonFinalizar Then
            obj.FinalizaVersao(idVersao, Class_RstGlobais.GlobalUtilizador, erro)
        ElseIf botao Is ButtonEncomendar Then
            obj.VersaoEncomendada(idDesenho, idVersao, Class_RstGlobais.GlobalUtilizador, erro)
        Else
            ' Removing the order also needs the customer code and the design code, not only the
            ' ids.
            obj.DesencomendarVersao(idDesenho, Convert.ToString(ComboBoxCliente.SelectedValue), CStr(desenho.Cells("CodDesenho").Value), idVersao, erro)
        End If
        If erro <> "" Then MsgBox(erro, MsgBoxStyle.Critical, "Be-Trace")
        ' The versions are reloaded even after an error, so the grid shows the flags as they are
        ' now stored.
        CarregaVersoes()
    End Sub

    Private Sub PictureBoxDesenho_DoubleClick(sender As Object, e As EventArgs) Handles PictureBoxDesenho.DoubleClick
        If PictureBoxDesenho.Image Is Nothing Then Exit Sub
        Dim frm As New FormRst3VisualizaDesenho
        ' The viewer gets the same Image object, not a copy. The dialog is modal and is disposed
        ' after it closes.
        frm.PictureBox1.Image = PictureBoxDesenho.Image
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Shared Function Sim(valor As Object) As Boolean
        ' DBNull counts as False. Any other value goes through CBool, so 1 gives True and 0 gives
        ' False.
        Return Not IsDBNull(valor) AndAlso CBool(valor)
    End Function

    ''' <summary>
    ''' Rows of query on the app catalog; p holds parameter names and values in turn.
    ''' </summary>
    Private Shared Function Tabela(query As String, ParamArray p() As Object) As DataTable
        ' Every query uses the shared connection string and the same error caption.
        Return Class_RstGlobais.Tabela(Class_RstGlobais.conexao, "Erro ao carregar desenhos!", query, p)
    End Function

End Class

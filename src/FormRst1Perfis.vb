''' <summary>
''' Profiles (USR_RST2_T1003Perfis, system catalog) and the menus each may use. On opening,
''' Class_RstMenus.AtualizaMenus registers the main window's menu items in USR_Rst2_T1004Menus; they
''' are listed with a tick for access. A menu with no access row is shown at login, so it starts
''' ticked. Gravar creates or changes the profile through Class_RstPerfil and writes one access row
''' per menu (RemoveAcesso, then InserirAcessos); Eliminar removes the profile and its rows. The users
''' screen chooses an active profile by its Id.
''' </summary>
Public Class FormRst1Perfis

    ' StrT1004Nome of each item of CheckedListBoxMenus, in the same order.
    Private ReadOnly menus As New List(Of String)

    Private Sub FormRst1Perfis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim registo As New Class_RstMenus
        registo.AtualizaMenus()
        For Each r As DataRow In Tabela("SELECT StrT1004Nome, StrT1004Texto FROM USR_Rst2_T1004Menus ORDER BY IntT1004Id").Rows
            menus.Add(r("StrT1004Nome").ToString)
            CheckedListBoxMenus.Items.Add(r("StrT1004Texto").ToString, True)
        Next
        CarregaPerfis(0)
    End Sub

    Private Sub CarregaPerfis(idSelecionado As Integer)
        DataGridViewPerfis.Rows.Clear()
        For Each r As DataRow In Tabela("SELECT IntT1003Idperfil, StrT1003NomePerfil, BitT1003Activo FROM USR_RST2_T1003Perfis ORDER BY IntT1003Idperfil").Rows
            Dim i As Integer = DataGridViewPerfis.Rows.Add(r("IntT1003Idperfil"), r("StrT1003NomePerfil").ToString, Not IsDBNull(r("BitT1003Activo")) AndAlso CBool(r("BitT1003Activo")))
            If CInt(r("IntT1003Idperfil")) = idSelecionado Then DataGridViewPerfis.CurrentCell = DataGridViewPerfis.Rows(i).Cells("NomePerfil")
        Next
        ' A row can become current while it is added, before its values are set: the fields are filled now.
        DataGridViewPerfis_SelectionChanged(DataGridViewPerfis, EventArgs.Empty)
    End Sub

    Private Sub DataGridViewPerfis_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewPerfis.SelectionChanged
        Dim linha As DataGridViewRow = DataGridViewPerfis.CurrentRow
        If linha Is Nothing OrElse linha.Cells("IdPerfil").Value Is Nothing Then Exit Sub
        TextBoxIdPerfil.Text = linha.Cells("IdPerfil").Value.ToString
        TextBoxNomePerfil.Text = linha.Cells("NomePerfil").Value.ToString
        CheckBoxActivo.Checked = CBool(linha.Cells("Activo").Value)
        Dim recusados As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each r As DataRow In Tabela("SELECT IntT1005NomeMenu FROM USR_Rst2_T1005MenusAcessos WHERE IntT1005IdPerfil = @Id AND BitT1005Ativo = 0",
                                        "@Id", CInt(linha.Cells("IdPerfil").Value)).Rows
            recusados.Add(r(0).ToString)
        Next
        For i As Integer = 0 To menus.Count - 1
            CheckedListBoxMenus.SetItemChecked(i, Not recusados.Contains(menus(i)))
        Next
    End Sub

    Private Sub ButtonNovo_Click(sender As Object, e As EventArgs) Handles ButtonNovo.Click
        DataGridViewPerfis.CurrentCell = Nothing
        TextBoxIdPerfil.Text = ""
        TextBoxNomePerfil.Text = ""
        CheckBoxActivo.Checked = True
        For i As Integer = 0 To menus.Count - 1
            CheckedListBoxMenus.SetItemChecked(i, True)
        Next
        TextBoxNomePerfil.Select()
    End Sub

    Private Sub ButtonGravar_Click(sender As Object, e As EventArgs) Handles ButtonGravar.Click
        If TextBoxNomePerfil.Text.Trim = "" Then
            MsgBox("Indique o nome do perfil.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Dim perfil As New Class_RstPerfil
        perfil.Inicializa(CInt(Val(TextBoxIdPerfil.Text)), TextBoxNomePerfil.Text.Trim, CheckBoxActivo.Checked)
        If perfil.IdPerfil = 0 Then
            perfil.Novo()
            perfil.IdPerfil = CInt(Tabela("SELECT TOP 1 IntT1003Idperfil FROM USR_RST2_T1003Perfis ORDER BY IntT1003Idperfil DESC").Rows(0)(0))
        Else
            perfil.Alterar()
        End If
        Dim acesso As New Class_RstMenus
        acesso.RemoveAcesso(perfil.IdPerfil)
        For i As Integer = 0 To menus.Count - 1
            acesso.Class_Rstmenus(perfil.IdPerfil, menus(i), CheckedListBoxMenus.GetItemChecked(i), 0)
            acesso.InserirAcessos()
        Next
        CarregaPerfis(perfil.IdPerfil)
    End Sub

    Private Sub ButtonEliminar_Click(sender As Object, e As EventArgs) Handles ButtonEliminar.Click
        Dim id As Integer = CInt(Val(TextBoxIdPerfil.Text))
        If id = 0 Then Exit Sub
        If MsgBox("Eliminar o perfil " & TextBoxNomePerfil.Text & "?", MsgBoxStyle.YesNo, "Be-Trace") <> MsgBoxResult.Yes Then Exit Sub
        Dim acesso As New Class_RstMenus
        acesso.RemoveAcesso(id)
        Dim perfil As New Class_RstPerfil
        perfil.IdPerfil = id
        perfil.Remove()
        ButtonNovo.PerformClick()
        CarregaPerfis(0)
    End Sub

    Private Sub ButtonFechar_Click(sender As Object, e As EventArgs) Handles ButtonFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rows of query on the system catalog; p holds parameter names and values in turn.
    ''' </summary>
    Private Shared Function Tabela(query As String, ParamArray p() As Object) As DataTable
        Return Class_RstGlobais.Tabela(Class_RstGlobais.conexaolog, "Erro ao carregar perfis!", query, p)
    End Function

End Class

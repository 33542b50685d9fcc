''' <summary>
''' User administration (USR_RST2_T1001Utilizadores, system catalog). Picking a user in the list
''' has Class_RstUtilizador.editar fill the fields, which it does on the default instance, so
''' this screen is opened as FormRst1Utilizadores. Gravar creates or changes the user, Eliminar
''' removes it, both through Class_RstUtilizador. For users with alerts, GroupBox1 holds the
''' numbers of the departments whose alerts they receive.
''' </summary>
Public Class FormRst1Utilizadores

    Private Sub FormRst1Utilizadores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only active profiles are offered, and a NULL BitT1003Activo counts as active. Ids are
        ' added as text, and Gravar reads them back with Val.
        For Each r As DataRow In Tabela("SELECT IntT1003Idperfil FROM USR_RST2_T1003Perfis WHERE ISNULL(BitT1003Activo, 1) = 1 ORDER BY IntT1003Idperfil").Rows
            ComboBoxRstIDPerfil.Items.Add(r(0).ToString)
        Next
        ' The language list comes from USR_RST3_Idiomas abbreviations, in alphabetical order.
        For Each r As DataRow In Tabela("SELECT strAbreviatura FROM USR_RST3_Idiomas ORDER BY strAbreviatura").Rows
            ComboBoxRstLingua.Items.Add(r(0).ToString)
        Next
        CarregaUtilizadores(0)
    End Sub

    ''' <summary>
    ''' The grid is rebuilt from the table, ordered by login. The row whose id equals idSelecionado
    ''' becomes current; 0 selects none unless a user has id 0.
    ''' </summary>
    Private Sub CarregaUtilizadores(idSelecionado As Integer)
        DataGridViewUtilizadores.Rows.Clear()
        For Each r As DataRow In Tabela("SELECT IntT1001IdUtilizador, StrT1001Login, StrT1001Utilizador FROM USR_RST2_T1001Utilizadores ORDER BY StrT1001Login").Rows
            Dim i As Integer = DataGridViewUtilizadores.Rows.Add(r("IntT1001IdUtilizador"), r("StrT1001Login").ToString, r("StrT1001Utilizador").ToString)
            ' Setting CurrentCell to the row's Login cell makes that row the current one.
            If CInt(r("IntT1001IdUtilizador")) = idSelecionado Then DataGridViewUtilizadores.CurrentCell = DataGridViewUtilizadores.Rows(i).Cells("Login")
        Next
        ' A row can become current while it is added, before its values are set: the fields are filled now.
        DataGridViewUtilizadores_SelectionChanged(DataGridViewUtilizadores, EventArgs.Empty)
    End Sub

    Private Sub DataGridViewUtilizadores_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewUtilizadores.SelectionChanged
        Dim linha As DataGridViewRow = DataGridViewUtilizadores.CurrentRow
        ' A row whose id cell is still empty is skipped. This happens while the grid is being
        ' rebuilt, before the row's values are in place.
        If linha Is Nothing OrElse linha.Cells("IdUtilizador").Value Is Nothing Then Exit Sub
        Dim utilizador As New Class_RstUtilizador
        utilizador.IdUtilizador = CInt(linha.Cells("IdUtilizador").Value)
        ' editar loads the user with this IdUtilizador into the screen's fields.
        utilizador.editar()
        ' Only active department links are shown, joined in ascending order, e.g. departments 12,
        ' 3 and 7 show as "3,7,12". A user with none gets an empty box.
        TextBoxDepartamentos.Text = String.Join(",", Tabela("SELECT intIdDepartamento FROM USR_RST3_UtilizadorDepartamento WHERE intIdUtilizador = @Id AND bitAtivo = 1 ORDER BY intIdDepartamento",
                                                            "@Id", utilizador.IdUtilizador).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
    End Sub

    Private Sub CheckBoxAlertas_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAlertas.CheckedChanged
        ' The department group is visible only while alerts are ticked.
        GroupBox1.Visible = CheckBoxAlertas.Checked
    End Sub

    Private Sub ButtonNovo_Click(sender As Object, e As EventArgs) Handles ButtonNovo.Click
        ' With CurrentCell cleared, no grid row is current, so the empty fields are taken as a new
        ' user.
        DataGridViewUtilizadores.CurrentCell = Nothing
        ' Only direct children of the form are reached. Controls inside containers such as
        ' GroupBox1 are not cleared here, so the departments box is cleared separately below.
        For Each c As Control In Me.Controls
            If TypeOf c Is TextBox OrElse TypeOf c Is ComboBox Then c.Text = ""
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = False
        Next
        TextBoxDepartamentos.Text = ""
        TextBoxRstNomeUtilizador.Select()
    End Sub

    Private Sub ButtonGravar_Click(sender As Object, e As EventArgs) Handles ButtonGravar.Click
        If TextBoxRstLogin.Text.Trim = "" Then
            MsgBox("Indique o login.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Dim departamentos As New Dictionary(Of Integer, String)
        If CheckBoxAlertas.Checked Then
            ' Commas, semicolons and spaces all separate numbers, and empty pieces are dropped:
            ' "3, 7;;12" gives 3, 7 and 12. When alerts are unticked, the dictionary stays empty.
            For Each parte As String In TextBoxDepartamentos.Text.Split({","c, ";"c, " "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim numero As Integer
                ' One non-numeric piece aborts the whole save before anything is written.
                If Not Integer.TryParse(parte, numero) Then
                    MsgBox("Departamento inválido: " & parte, MsgBoxStyle.Exclamation, "Be-Trace")
                    Exit Sub
                End If
                ' Assigning by key, instead of Add, keeps repeated numbers from throwing: "3,3"
                ' leaves one entry.
                departamentos(numero) = String.Empty
            Next
        End If

        Dim utilizador As New Class_RstUtilizador
        ' Val of an empty id box is 0, which marks a new user. Val also reads leading digits only,
        ' e.g. "12a" gives 12.
        utilizador.IdUtilizador = CInt(Val(TextBoxRstIDUtilizador.Text))
        ' An empty profile box gives profile 0.
        utilizador.IdPerfil = CInt(Val(ComboBoxRstIDPerfil.Text))
        utilizador.IdEticadata = CInt(Val(TextBoxRstIDEticadata.Text))
        utilizador.Login = TextBoxRstLogin.Text.Trim
        utilizador.Password = TextBoxRstPassword.Text
        utilizador.Utilizador = TextBoxRstNomeUtilizador.Text
        utilizador.Email = TextBoxRstEmail.Text
        utilizador.Telefone = TextBoxRstTelefone.Text
        utilizador.Telemovel = TextBoxRstTelemovel.Text
        utilizador.VoipUser = TextBoxRstVoipUser.Text
        utilizador.VoipPassword = TextBoxRstVoipPassword.Text
        utilizador.Lingua = ComboBoxRstLingua.Text
        utilizador.SuperUtilizador = CheckBoxBln1001SuperUtilizador.Checked
        utilizador.Administrador = CheckBox2.Checked
        utilizador.UtilizadorFormulas = CheckBox1.Checked
        utilizador.Alertas = CheckBoxAlertas.Checked
        utilizador.Departamentos = departamentos
        ' A new user is inserted first, then takes the id it was given.
        If utilizador.IdUtilizador = 0 Then
            utilizador.Novo()
            ' The departments are written by Altera, with the id the new user was given.
            utilizador.IdUtilizador = utilizador.GetLastID
        End If
        ' Altera runs for both new and existing users, so the data and departments are written the
        ' same way in both cases.
        utilizador.Altera()
        ' Reloading with the saved id reselects that user and refills the fields.
        CarregaUtilizadores(utilizador.IdUtilizador)
    End Sub

    Private Sub ButtonEliminar_Click(sender As Object, e As EventArgs) Handles ButtonEliminar.Click
        Dim id As Integer = CInt(Val(TextBoxRstIDUtilizador.Text))
        ' With no id in the box there is nothing to delete.
        If id = 0 Then Exit Sub
        If MsgBox("Eliminar o utilizador " & TextBoxRstLogin.Text & "?", MsgBoxStyle.YesNo, "Be-Trace") <> MsgBoxResult.Yes Then Exit Sub
        Dim utilizador As New Class_RstUtilizador
        utilizador.IdUtilizador = id
        utilizador.Remove()
        ' The fields are cleared before the reload, which then selects no row.
        ButtonNovo.PerformClick()
        CarregaUtilizadores(0)
    End Sub

    Private Sub ButtonFechar_Click(sender As Object, e As EventArgs) Handles ButtonFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rows of query on the system catalog; p holds parameter names and values in turn.
    ''' </summary>
    Private Shared Function Tabela(query As String, ParamArray p() As Object) As DataTable
        Return Class_RstGlobais.Tabela(Class_RstGlobais.conexaolog, "Erro ao carregar utilizadores!", query, p)
    End Function

End Class

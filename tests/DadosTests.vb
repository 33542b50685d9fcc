''' <summary>
''' The program's data classes run their SQL through the SQL Server stand-in.
''' </summary>
Public Class DadosTests

    Private Shared Function LeUtilizador(login As String) As DataRow
        Dim dt As New DataTable
        Using da As New SqlDataAdapter("select * from USR_RST2_T1001Utilizadores where StrT1001Login=@l", Class_RstGlobais.conexaolog)
            da.SelectCommand.Parameters.AddWithValue("@l", login)
            da.Fill(dt)
        End Using
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
    End Function

    <Fact>
    Public Sub UserIsAddedChangedAndRemoved()
        Sessao.Inicia()
        Dim u As New Class_RstUtilizador
        u.Preenche(0, 1, 0, "tdados", "p1", "Teste Dados", "", "", "", "", "", "PT")
        u.Departamentos = New Dictionary(Of Integer, String)
        u.Novo()
        Dim row = LeUtilizador("tdados")
        Assert.NotNull(row)
        Assert.False(CBool(row("Bln1001Administrador")))

        u.IdUtilizador = row("IntT1001IdUtilizador")
        u.Utilizador = "Teste Alterado"
        u.Administrador = True
        u.Altera()
        row = LeUtilizador("tdados")
        Assert.Equal("Teste Alterado", row("StrT1001Utilizador"))
        Assert.True(CBool(row("Bln1001Administrador")))

        u.Remove()
        Assert.Null(LeUtilizador("tdados"))
    End Sub

    <Fact>
    Public Sub WarehouseIsSavedListedAndDuplicateCodeIsRefused()
        Sessao.Inicia()
        Dim a As New Class_RstArmazem With {.codigo = "TDA1", .descricao = "Armazém teste", .rececao = True}
        Assert.True(a.grava(), a.message)
        Assert.NotEqual(0, a.id)
        Assert.Contains(Class_RstArmazem.GetLista(True, False), Function(x) x.codigo = "TDA1")

        Dim b As New Class_RstArmazem With {.codigo = "TDA2", .descricao = "Outro"}
        Assert.True(b.grava(), b.message)
        b.codigo = "TDA1"
        Assert.False(b.grava())
        Assert.StartsWith(Class_RstArmazem.Mensagens.msg_save_duplicated, b.message)
    End Sub

End Class

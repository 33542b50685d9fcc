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

    Private Shared Function Valor(sql As String, ParamArray p() As Object) As Object
        Using cn As New SqlConnection(Class_RstGlobais.conexao), cmd As New SqlCommand(sql, cn)
            For i = 0 To p.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(p(i)), p(i + 1))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Printing start writes the production record, then marks the SSCC started; an SSCC not in
    ''' stock fails the second step, so the transaction rolls the record back and the job says why.
    ''' </summary>
    <Fact>
    Public Sub PrintingStartOfAnSsccNotInStockLeavesNoProductionRecord()
        Sessao.Inicia()
        Valor("INSERT INTO M04_MovimentosMaquina (StrCodMaquina, StrCodDesenho, DtmInicio) VALUES ('DTM1', 'DTD1', GETDATE())")
        Valor("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, fltQtdActual, bitEliminado) VALUES ('356099000000000092', 'DTART', 10, 0)")
        Dim mov As New Obj_RstMovProducao
        Dim id As Integer = 0
        Dim msg As String = ""

        Assert.Empty(Dialogos.Corre(Sub() mov.InicioProducaoSSCC("DTM1", "DTD1", "356099000000000091", "admin", "Estampagem", id, msg)))
        Assert.Equal("SSCC 356099000000000091 não encontrado.", msg)
        Assert.NotEqual(0, id)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM M03_MovimentosProducao WHERE StrCodMaquina = 'DTM1'")))

        mov.InicioProducaoSSCC("DTM1", "DTD1", "356099000000000092", "admin", "Estampagem", id, msg)
        Assert.Equal("", msg)
        Assert.Equal("356099000000000092", Valor("SELECT StrSSCC FROM M03_MovimentosProducao WHERE StrCodMaquina = 'DTM1' AND intIdMovimentoMaq = @Id", "@Id", id))
        Assert.False(IsDBNull(Valor("SELECT dtmInicioProducao FROM M01_SSCC_Cab WHERE strIA_00_SSCC = '356099000000000092'")))
    End Sub

End Class

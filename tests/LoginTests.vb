''' <summary>
''' Checks logging in after Sessao.Inicia: the session user is an administrator with a non-zero id
''' and is online, an id that never logged in is not, and Autentica refuses bad input.
''' </summary>
Public Class LoginTests

    <Fact>
    Public Sub FirstUserLogsInAndTheLoginIsLogged()
        Sessao.Inicia()
        Assert.True(Class_RstGlobais.GlobalAdministrador)
        Assert.NotEqual(0, Class_RstGlobais.GlobalIDUtilizador)
        Dim user As New Class_RstUtilizador With {.IdUtilizador = Class_RstGlobais.GlobalIDUtilizador}
        Assert.True(user.Online())
    End Sub

    <Fact>
    Public Sub UserWithNoLoginYetIsNotOnline()
        Sessao.Inicia()
        Dim user As New Class_RstUtilizador With {.IdUtilizador = 987654}
        Assert.False(user.Online())
    End Sub

    <Fact>
    Public Sub EmptyLoginAndWrongPasswordAreRefused()
        Sessao.Inicia()
        ' Autentica returns an empty text only for an accepted login, so any other text means
        ' refusal.
        Assert.NotEqual("", FormRst1Login.Autentica("", "admin"))
        Assert.NotEqual("", FormRst1Login.Autentica("admin", "errada"))
    End Sub

End Class

' The tests share the program's globals, its screens and one database: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Reads the program's settings (put in place as the README says) once for all tests, as the start does.
''' </summary>
Public Class Sessao
    Private Shared lido As Boolean

    Public Shared Sub Inicia(Optional login As String = "admin", Optional password As String = "admin")
        If Not lido Then
            Class_RstGlobais.LerRegistry()
            Program.AbreERP()
            lido = True
        End If
        Assert.Equal("", FormRst1Login.Autentica(login, password))
    End Sub
End Class

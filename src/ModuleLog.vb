''' <summary>
''' Error log of the import classes (Class_Cmp*, FormCmpImportCompras). Each call appends one
''' dated entry to a file per day, BeTrace_yyyyMMdd.log, in the BeTrace\Logs folder of the
''' user's local application data. Logging never throws to the caller.
''' </summary>
Public Module ModuleLog

    Public Sub Log(texto As String, origem As String)
        Try
            Dim pasta As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "BeTrace", "Logs")
            IO.Directory.CreateDirectory(pasta)
            Dim ficheiro As String = IO.Path.Combine(pasta, "BeTrace_" & Date.Now.ToString("yyyyMMdd") & ".log")
            IO.File.AppendAllText(ficheiro, "[" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "] [" & origem & "] [" & Class_RstGlobais.GlobalUtilizador & "] " & texto & Environment.NewLine)
        Catch ex As Exception
        End Try
    End Sub

End Module

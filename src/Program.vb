''' <summary>
''' Start of the program: splash, settings, login, then the main window.
''' </summary>
Module Program

    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        Dim splash As New SplashScreenRastreio
        splash.Show()
        Application.DoEvents()

        Class_RstGlobais.LerRegistry()
        Class_RstGlobais.MacAddress = Class_RstGlobais.GetMacAddress()
        AbreERP()
        splash.Close()

        If New FormRst1Login().ShowDialog() <> DialogResult.OK Then Return
        Application.Run(FormRst0Principal)
    End Sub

    ''' <summary>
    ''' Opens the ERP session with the settings that LerRegistry read.
    ''' </summary>
    Public Sub AbreERP()
        Class_RstGlobais.ERPLigado = Class_RstGlobais.myEtiApp.Login(Class_RstGlobais.GlobalUtilizadoreticadata, Class_RstGlobais.GlobalPassEticadata,
            Class_RstGlobais.BDados, Class_RstGlobais.Exercicio, Class_RstGlobais.secçao, Class_RstGlobais.Sistema, Class_RstGlobais.ErpURL,
            "Data Source=" & Class_RstGlobais.Server & ";User ID=" & Class_RstGlobais.usersql & ";Password=" & Class_RstGlobais.Pass)
    End Sub

End Module

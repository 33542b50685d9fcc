' Stands in for the Windows calculator, calc.exe, which Utilitários › Calculadora starts: built as an executable
' named calc.exe in a folder on the PATH, it opens Debian's calculator, xcalc (package x11-apps), and ends with it.
Module Program

    Sub Main()
        Process.Start("xcalc").WaitForExit()
    End Sub

End Module

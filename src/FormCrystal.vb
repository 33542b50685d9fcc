' Declares FormCrystal holding a nested print, preview and export enumeration.
Option Explicit On
Option Strict On
Imports System.Windows.Forms
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class FormCrystal
    ''' <summary>
    ''' Members default to 0, 1 and 2 in order.
    ''' </summary>
    Enum TIPOS
        PRINT
        PREVIEW
        EXPORT
    End Enum
End Class

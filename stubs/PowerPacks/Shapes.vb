' Stands in for Microsoft.VisualBasic.PowerPacks.ShapeContainer and LineShape, which the drawing forms
' only declare (their layout halves are not part of the program).
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    Public Class ShapeContainer
        Inherits Control
    End Class

    Public Class LineShape
        Inherits Component
    End Class

End Namespace

' Builds the form through designer initialization, sets starting values for its flags and
' counters, and on disposal releases the designer component container before the base form's
' cleanup.
Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim BitAmostra As Boolean = True
    Dim BitBalanca As Boolean = False
    Dim BitConsProducao As Boolean = False
    Dim QtdACarregarAprov As Integer = 50
    Dim QtdCarregadaAprov As Integer = 0
    Dim QtdACarregarAmost As Integer = 50
    Dim QtdCarregadaAmost As Integer = 0
    Dim ScrollMove As Integer = 100
    Dim y As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form's cleanup run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

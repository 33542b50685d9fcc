Imports BeTrace
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormArtigos
    Inherits DevExpress.XtraEditors.XtraForm

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer has added no non-visual components, so this
        ' check avoids a NullReferenceException. On the finalizer path (disposing False), managed
        ' objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class is disposed last, after the components this form owns. It must run even
        ' when disposing is False, so the finalizer path still reaches the base class.
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls. Renaming or removing one breaks
    ''' every handler and every designer statement that refers to it.
    ''' </summary>

    ''' <summary>
    ''' This list is public so code outside the form can read or fill it. It is not created here, so
    ''' it is Nothing until something assigns it.
    ''' </summary>
    ''' <summary>
    ''' The selected team is held as a string. Any key comparison is therefore textual, not numeric.
    ''' </summary>
    ''' <summary>
    ''' This is a plain field, not the form's DialogResult property, so setting it does not close
    ''' the form or change what ShowDialog returns.
    ''' </summary>
End Class

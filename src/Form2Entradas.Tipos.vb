' Declares small data holders nested in the form: a piece code with its type, a size linked to a
' piece by code with a reference weight, and a private enumeration of weighing kinds.
Imports BETRACEDLL.Structures
Imports BeTrace.Statics
Imports BETRACEDLL.Utils.Basics
Imports BETRACEDLL

Partial Public Class Form2Entradas
    Inherits System.Windows.Forms.Form


    Public Class TagPeca
        Public CodPeca As String
        Public TipoPeca As String

        Public Sub New(ByVal codpeca As String, ByVal tipopeca As String)
            Me.CodPeca = codpeca
            Me.TipoPeca = tipopeca
        End Sub
    End Class


    Public Class TagTamanho
        Public CodTamanho As String
        Public CodPeca As String
        ''' <summary>
        ''' Decimal holds the reference weight exactly, without binary floating-point rounding.
        ''' </summary>
        Public PesoRef As Decimal

        Public Sub New(ByVal codtamanho As String, ByVal codpeca As String, ByVal pesoref As Decimal)
            Me.CodTamanho = codtamanho
            Me.CodPeca = codpeca
            Me.PesoRef = pesoref
        End Sub
    End Class

    Private Enum TipoPesagem
        NaoAplicavel = -1
        ''' <summary>
        ''' NaoDefinido is zero, the default value of an uninitialised enum variable, so
        ''' NaoAplicavel uses -1 to stay distinct from it.
        ''' </summary>
        NaoDefinido = 0
        Carro = 1
        Palete = 2
    End Enum

End Class

' Stands in for the Crystal Reports engine's report classes (CrystalDecisions.CrystalReports.Engine.ReportDocument
' and ReportClass, the base of a generated report class): a report holds its data source and parameter values,
' for the viewer stand-in to show.
Imports System.ComponentModel

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private ReadOnly _parameters As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Public ReadOnly Property DataSource As Object

        Public ReadOnly Property ParameterValues As IDictionary(Of String, Object)
            Get
                Return _parameters
            End Get
        End Property

        Public Sub SetDataSource(dataSet As Object)
            _DataSource = dataSet
        End Sub

        Public Sub SetParameterValue(name As String, val As Object)
            _parameters(name) = val
        End Sub

        Public Sub Close()
            _DataSource = Nothing
            _parameters.Clear()
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument
    End Class

End Namespace

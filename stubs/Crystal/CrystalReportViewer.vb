' Stands in for the Crystal Reports viewer control (CrystalDecisions.Windows.Forms.CrystalReportViewer): a plain
' renderer that lists the report's parameters and, for each table of its data source, the rows that match the
' parameters (a table with a column of a parameter's name keeps only the rows holding that parameter's value).
Imports System.Data
Imports System.Drawing
Imports System.Text
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly _text As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9.0!), .BackColor = Color.White}
        Private _reportSource As Object

        Public Sub New()
            Controls.Add(_text)
        End Sub

        Public Property ActiveViewIndex As Integer = -1

        Public Property ReportSource As Object
            Get
                Return _reportSource
            End Get
            Set(value As Object)
                _reportSource = value
                _text.Text = Render(TryCast(value, ReportDocument))
            End Set
        End Property

        Public Overrides Sub Refresh()
            _text.Text = Render(TryCast(_reportSource, ReportDocument))
            MyBase.Refresh()
        End Sub

        Private Shared Function Render(report As ReportDocument) As String
            If report Is Nothing Then Return ""
            Dim out As New StringBuilder
            For Each p In report.ParameterValues
                out.AppendLine(p.Key & ": " & Convert.ToString(p.Value))
            Next
            Dim data = TryCast(report.DataSource, DataSet)
            If data Is Nothing Then Return out.ToString()
            For Each table As DataTable In data.Tables
                out.AppendLine().AppendLine(table.TableName)
                Dim columns = table.Columns.Cast(Of DataColumn)().ToList()
                out.AppendLine(String.Join(" | ", columns.Select(Function(c) c.ColumnName)))
                For Each row As DataRow In table.Rows
                    Dim shown = report.ParameterValues.All(Function(p) Not table.Columns.Contains(p.Key) OrElse Equals(Convert.ToString(row(p.Key)), Convert.ToString(p.Value)))
                    If shown Then out.AppendLine(String.Join(" | ", columns.Select(Function(c) Convert.ToString(row(c)))))
                Next
            Next
            Return out.ToString()
        End Function

    End Class

End Namespace

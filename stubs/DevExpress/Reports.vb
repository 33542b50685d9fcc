' Stand-in for the vendor's report parts: DevExpress.XtraReports.UI (report loaded from a .repx
' layout, print tool) and DevExpress.XtraReports.Parameters. No report engine here: the
' layout's parameters are read from the file, its query (if it has one) is run with them, and the
' preview lists the report, its parameter values and each row's fields.
Imports DevExpress.XtraReports.Parameters

Namespace DevExpress.XtraReports.Parameters

    Public Class Parameter
        Public Property Name As String = ""
        Public Property Description As String = ""
        Public Property Value As Object
        Public Property Type As Type = GetType(String)
        Public Property Visible As Boolean = True
    End Class

    Public Class ParameterCollection
        Inherits System.Collections.ObjectModel.Collection(Of Parameter)
        ''' <summary>The parameter with a name, or Nothing.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Parameter
            Get
                Return Me.FirstOrDefault(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraReports.UI

    Public Class XtraReport
        Inherits Component

        Public ReadOnly Property Parameters As New ParameterCollection()
        Public Property Name As String = ""
        Public Property DisplayName As String = ""
        ''' <summary>
        ''' DataSource and DataMember are never read here, and rows come only from the layout's own
        ''' query. DevExpress binds the report to them.
        ''' </summary>
        Public Property DataSource As Object
        Public Property DataMember As String = ""
        Public Property FilePath As String
        ''' <summary>
        ''' RequestParameters is never read, so the preview opens without asking for parameter
        ''' values. DevExpress prompts for visible parameters when it is True.
        ''' </summary>
        Public Property RequestParameters As Boolean = True
        Public ReadOnly Property IsDocumentCreated As Boolean
            Get
                Return _created
            End Get
        End Property
        Private _created As Boolean
        ' The layout's data: a query run with the parameters as @name, on the SQL Server named by
        ' registry values, and the fields (caption, column) each row shows.
        Private _query As String
        Private _ligacao As Xml.Linq.XElement
        Private ReadOnly _campos As New List(Of KeyValuePair(Of String, String))
        Private _linhas As DataTable

        ''' <summary>Loads a .repx layout; its parameters (elements with a Name under Parameters) become Parameters.</summary>
        Public Shared Function FromFile(ByVal path As String, ByVal loadState As Boolean) As XtraReport
            ' loadState is ignored here, unlike DevExpress, where it decides whether the layout's
            ' saved state is restored.
            If String.IsNullOrEmpty(path) OrElse Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("Report layout not found.", path)
            Dim r As New XtraReport() With {.FilePath = path, .Name = IO.Path.GetFileNameWithoutExtension(path), .DisplayName = IO.Path.GetFileNameWithoutExtension(path)}
            Try
                Dim doc = Xml.Linq.XDocument.Load(path)
                For Each ps In doc.Descendants().Where(Function(e) e.Name.LocalName = "Parameters")
                    For Each p In ps.Elements()
                        Dim n = p.Attribute("Name")
                        If n IsNot Nothing AndAlso r.Parameters(n.Value) Is Nothing Then
                            r.Parameters.Add(New Parameter() With {.Name = n.Value, .Description = If(p.Attribute("Description")?.Value, "")})
                        End If
                    Next
                Next
                Dim ds = doc.Root.Element("DataSource")
                If ds IsNot Nothing Then
                    r._ligacao = ds
                    r._query = ds.Element("Query")?.Value
                End If
                For Each f In doc.Descendants("Field")
                    r._campos.Add(New KeyValuePair(Of String, String)(If(f.Attribute("Caption")?.Value, f.Attribute("Name").Value), f.Attribute("Name").Value))
                Next
                Dim rn = doc.Root.Attribute("Name")
                If rn IsNot Nothing Then r.Name = rn.Value
                Dim dn = doc.Root.Attribute("DisplayName")
                If dn IsNot Nothing Then r.DisplayName = dn.Value
            Catch ex As Xml.XmlException
                ' layouts saved as code: parameters are declared as "Parameter" fields named in the text
                For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(IO.File.ReadAllText(path), "\.Name\s*=\s*""([^""]+)""")
                    If r.Parameters(m.Groups(1).Value) Is Nothing Then r.Parameters.Add(New Parameter() With {.Name = m.Groups(1).Value})
                Next
            End Try
            Return r
        End Function

        ''' <summary>
        ''' Unlike DevExpress, which replaces the whole layout, this takes only the new file's
        ''' parameters, name and display name. The query, connection and fields that FromFile read
        ''' for this report stay as they were, so CreateDocument still runs the old query.
        ''' </summary>
        Public Sub LoadLayout(ByVal path As String)
            Dim other = FromFile(path, True)
            Parameters.Clear()
            For Each p In other.Parameters : Parameters.Add(p) : Next
            FilePath = path : Name = other.Name : DisplayName = other.DisplayName
        End Sub

        Public Sub CreateDocument()
            _linhas = Nothing
            If Not String.IsNullOrEmpty(_query) Then
                ' Registry="HKEY_CURRENT_USER\..." names the key; Server, Database, User and Password
                ' name the values in it that hold the connection's parts.
                Dim chave = _ligacao.Attribute("Registry").Value
                Dim valor = Function(nome As String) CStr(Microsoft.Win32.Registry.GetValue(chave, _ligacao.Attribute(nome).Value, ""))
                Dim cs As New SqlClient.SqlConnectionStringBuilder() With {.DataSource = valor("Server"), .InitialCatalog = valor("Database"), .UserID = valor("User"), .Password = valor("Password")}
                Using cn As New SqlClient.SqlConnection(cs.ConnectionString), da As New SqlClient.SqlDataAdapter(_query, cn)
                    For Each p In Parameters
                        da.SelectCommand.Parameters.AddWithValue("@" & p.Name, If(p.Value, DBNull.Value))
                    Next
                    _linhas = New DataTable()
                    da.Fill(_linhas)
                End Using
            End If
            _created = True
        End Sub

        Public Sub ShowPreview()
            Call New ReportPrintTool(Me).ShowPreview()
        End Sub

        Public Sub ShowPreviewDialog()
            Call New ReportPrintTool(Me).ShowPreviewDialog()
        End Sub

        ''' <summary>Text of the preview page: the layout and the parameter values.</summary>
        Friend Function Describe() As String
            Dim sb As New Text.StringBuilder()
            sb.AppendLine(If(DisplayName <> "", DisplayName, Name))
            sb.AppendLine(If(FilePath, ""))
            sb.AppendLine()
            For Each p In Parameters
                sb.AppendLine(p.Name & ": " & Convert.ToString(p.Value))
            Next
            If _linhas IsNot Nothing Then
                For Each linha As DataRow In _linhas.Rows
                    sb.AppendLine()
                    For Each c In _campos
                        sb.AppendLine(c.Key & ": " & Convert.ToString(linha(c.Value)))
                    Next
                Next
            End If
            Return sb.ToString()
        End Function
    End Class

    Public Class ReportPrintTool
        Implements IDisposable

        Public ReadOnly Property Report As XtraReport

        Public Sub New(ByVal report As XtraReport)
            Me.Report = report
        End Sub

        Private Function MakeDocument() As Drawing.Printing.PrintDocument
            Dim pd As New Drawing.Printing.PrintDocument() With {.DocumentName = Report.DisplayName}
            AddHandler pd.PrintPage, Sub(s, e)
                                         Using f As New Font("Arial", 11)
                                             e.Graphics.DrawString(Report.Describe(), f, Brushes.Black, e.MarginBounds)
                                         End Using
                                     End Sub
            Return pd
        End Function

        Public Sub ShowPreview()
            Dim dlg As New PrintPreviewDialog() With {.Document = MakeDocument(), .Text = Report.DisplayName, .Width = 800, .Height = 900, .Tag = Report}
            AddHandler dlg.FormClosed, Sub(s, e) dlg.Dispose()
            dlg.Show()
        End Sub

        Public Sub ShowPreviewDialog()
            Using dlg As New PrintPreviewDialog() With {.Document = MakeDocument(), .Text = Report.DisplayName, .Width = 800, .Height = 900}
                dlg.ShowDialog()
            End Using
        End Sub

        Public Sub Print()
            Using pd = MakeDocument() : pd.Print() : End Using
        End Sub

        Public Function PrintDialog() As Boolean?
            Using pd = MakeDocument(), d As New PrintDialog() With {.Document = pd}
                If d.ShowDialog() <> DialogResult.OK Then Return False
                pd.Print()
                Return True
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace

Imports System.Globalization
Imports System.Linq

Partial Public Class Class_RstGlobais

    ' True once the start has opened the ERP session (the main window shows the link picture by it).
    Public Shared ERPLigado As Boolean

    ''' <summary>
    ''' Most of the program reads the connection strings as conexao and conexaolog. These are the
    ''' same values as conecçao and conecçaolog, so a change under either name is seen under both.
    ''' </summary>
    Public Shared Property conexao As String
        Get
            Return conecçao
        End Get
        Set(value As String)
            conecçao = value
        End Set
    End Property

    Public Shared Property conexaolog As String
        Get
            Return conecçaolog
        End Get
        Set(value As String)
            conecçaolog = value
        End Set
    End Property

    ''' <summary>
    ''' The picture of a design is kept as &lt;PathImagensRoot&gt;\&lt;code&gt;.jpg; the receipt of
    ''' samples saves it there as JPEG and the screens show it from there.
    ''' </summary>
    Public Shared Function getImageLocation(codigo As String) As String
        Dim root As String = If(PathImagensRoot, String.Empty)
        Return root & If(root = String.Empty OrElse root.EndsWith("\") OrElse root.EndsWith("/"), "", IO.Path.DirectorySeparatorChar) & codigo & ".jpg"
    End Function

    ''' <summary>
    ''' Sets the bar within its range and repaints its strip at once, so progress shows while the
    ''' caller is still busy on the UI thread.
    ''' </summary>
    Public Shared Sub atualizaProgressBar(bar As ToolStripProgressBar, valor As Integer)
        If bar Is Nothing Then Exit Sub
        bar.Value = Math.Max(bar.Minimum, Math.Min(bar.Maximum, valor))
        If bar.Owner IsNot Nothing Then bar.Owner.Refresh()
    End Sub

    ''' <summary>
    ''' The decimal separator of the current culture; callers turn both '.' and ',' into it
    ''' before CDec.
    ''' </summary>
    Public Shared ReadOnly Property SeparadorDecimal As String
        Get
            Return CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        End Get
    End Property

    ''' <summary>
    ''' Shows in the lookup's popup only the columns named in colunas, each with its caption, in
    ''' the dictionary's order.
    ''' </summary>
    Public Shared Sub TratarGlue(glue As DevExpress.XtraEditors.GridLookUpEdit, displayMember As String, valueMember As String, colunas As Dictionary(Of String, String))
        glue.Properties.DisplayMember = displayMember
        glue.Properties.ValueMember = valueMember
        glue.Properties.View.Columns.Clear()
        For Each coluna As KeyValuePair(Of String, String) In colunas
            glue.Properties.View.Columns.AddVisible(coluna.Key, coluna.Value)
        Next
        glue.Properties.View.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Turns a scanned GS1-128 code into the 18-digit SSCC: "(00)" and the AI 00 in front are
    ''' dropped, so "00356015170007326516" and "(00)356015170007326516" both give
    ''' "356015170007326516". Anything else of more than 18 digits keeps its last 18.
    ''' </summary>
    Public Shared Function ValidaSSCC(valor As Object) As String
        Dim s As String = If(valor Is Nothing OrElse IsDBNull(valor), String.Empty, CStr(valor)).Trim
        s = New String(s.Where(Function(c) Char.IsDigit(c)).ToArray)
        If s.Length >= 20 AndAlso s.StartsWith("00") Then
            s = s.Substring(2, 18)
        ElseIf s.Length > 18 Then
            s = s.Substring(s.Length - 18)
        End If
        Return s
    End Function

    Private Shared _PathBeReportRoot As String = Nothing
    ''' <summary>
    ''' Folder of the .repx report layouts, the registry value PathBeReportRoot. Without it, the
    ''' attachments folder is used.
    ''' </summary>
    Public Shared Property PathBeReportRoot As String
        Get
            If _PathBeReportRoot Is Nothing Then
                Dim valor As String = PathAnexosRoot
                Dim myreg As New Obj_RstRegistry
                myreg.Consulta("PathBeReportRoot", valor)
                _PathBeReportRoot = If(valor, String.Empty)
            End If
            Return _PathBeReportRoot
        End Get
        Set(value As String)
            _PathBeReportRoot = value
        End Set
    End Property

    Private Shared _COM_Balanca_A As String = Nothing
    ''' <summary>
    ''' Serial port of scale A, the registry value COM_Balanca_A; COM1 when it is not set.
    ''' </summary>
    Public Shared Property COM_Balanca_A As String
        Get
            If _COM_Balanca_A Is Nothing Then
                Dim valor As String = "COM1"
                Dim myreg As New Obj_RstRegistry
                myreg.Consulta("COM_Balanca_A", valor)
                _COM_Balanca_A = valor
            End If
            Return _COM_Balanca_A
        End Get
        Set(value As String)
            _COM_Balanca_A = value
        End Set
    End Property

    ''' <summary>
    ''' Same sizing rules as the other overloads, for an image read from a stream. The stream is
    ''' read to the end and left open for the caller.
    ''' </summary>
    Public Shared Function resizeImg(stream As IO.Stream, Optional MaxSize As Integer = 500) As Image
        Try
            Using img As Image = Image.FromStream(stream)
                Return resizeImg(img, MaxSize)
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Rows of query on the catalog of ligacao; p holds parameter names and values in turn. A
    ''' failure shows erro with the reason and gives an empty table.
    ''' </summary>
    Public Shared Function Tabela(ligacao As String, erro As String, query As String, ParamArray p() As Object) As DataTable
        Dim dt As New DataTable
        Try
            Using da As New SqlClient.SqlDataAdapter(query, ligacao)
                For i As Integer = 0 To p.Length - 2 Step 2
                    da.SelectCommand.Parameters.AddWithValue(CStr(p(i)), p(i + 1))
                Next
                da.Fill(dt)
            End Using
        Catch ex As Exception
            MsgBox(erro & vbCrLf & "Erro: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        End Try
        Return dt
    End Function

End Class

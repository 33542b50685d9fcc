' Stand-in for the vendor's DevExpress.XtraGrid.GridControl: a WinForms control that shows its
' main view (a grid or tile view) over the data source it is given.
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid

    Public Class NavigatorButton
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property ImageIndex As Integer = -1
        Public Property Hint As String = ""
    End Class

    Public Class NavigatorButtons
        Public ReadOnly Property First As New NavigatorButton()
        Public ReadOnly Property PrevPage As New NavigatorButton()
        Public ReadOnly Property Prev As New NavigatorButton()
        Public ReadOnly Property [Next] As New NavigatorButton()
        Public ReadOnly Property NextPage As New NavigatorButton()
        Public ReadOnly Property Last As New NavigatorButton()
        Public ReadOnly Property Append As New NavigatorButton()
        Public ReadOnly Property Remove As New NavigatorButton()
        Public ReadOnly Property Edit As New NavigatorButton()
        Public ReadOnly Property EndEdit As New NavigatorButton()
        Public ReadOnly Property CancelEdit As New NavigatorButton()
    End Class

    Public Class ControlNavigator
        Public ReadOnly Property Buttons As New NavigatorButtons()
        Public Property Margin As Padding
        Public Property TextStringFormat As String = ""
    End Class

    Public Class ViewRepositoryCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseView)
        Private ReadOnly _grid As GridControl
        Friend Sub New(ByVal grid As GridControl)
            _grid = grid
        End Sub
        Public Sub AddRange(ByVal views() As BaseView)
            For Each v In views
                If v IsNot Nothing AndAlso Not Contains(v) Then Add(v)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BaseView)
            MyBase.InsertItem(index, item)
            If item.GridControl Is Nothing Then item.GridControl = _grid
        End Sub
    End Class

    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Public Const NewItemRowHandle As Integer = -2147483647
        Public Const AutoFilterRowHandle As Integer = -2147483646

        Private _mainView As BaseView
        Private _dataSource As Object
        Private _updateCount As Integer

        Public ReadOnly Property ViewCollection As ViewRepositoryCollection
        Public ReadOnly Property EmbeddedNavigator As New ControlNavigator()
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()
        Public Property UseEmbeddedNavigator As Boolean
        Public Property MenuManager As Object
        Public Property ShowOnlyPredefinedDetails As Boolean
        Public Property DataMember As String = ""

        Public Event ProcessGridKey As KeyEventHandler
        Public Event DataSourceChanged As EventHandler

        Public Sub New()
            ViewCollection = New ViewRepositoryCollection(Me)
            Size = New Size(400, 200)
        End Sub

        ''' <summary>The view that shows the data; its control fills the grid control.</summary>
        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                If value Is _mainView Then Return
                If _mainView IsNot Nothing AndAlso _mainView.ViewControl IsNot Nothing Then Controls.Remove(_mainView.ViewControl)
                _mainView = value
                If value Is Nothing Then Return
                value.GridControl = Me
                If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                Dim c = value.ViewControl
                If c IsNot Nothing Then
                    c.Dock = DockStyle.Fill
                    Controls.Add(c)
                    c.BringToFront()
                End If
                Dim cv = TryCast(value, ColumnView)
                If cv IsNot Nothing AndAlso _dataSource IsNot Nothing Then cv.DataSource = _dataSource
            End Set
        End Property

        Public ReadOnly Property DefaultView As BaseView
            Get
                Return _mainView
            End Get
        End Property

        ''' <summary>
        ''' This is always the main view, and assignments are ignored. In DevExpress it is the view
        ''' that has focus, which can be a detail view.
        ''' </summary>
        Public Property FocusedView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
            End Set
        End Property

        ''' <summary>The rows to show (DataTable, DataView, BindingSource, list or Nothing).</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Dim cv = TryCast(_mainView, ColumnView)
                If cv IsNot Nothing Then cv.DataSource = value
                RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Sub RefreshDataSource()
            If _mainView IsNot Nothing Then _mainView.RefreshData()
        End Sub

        Public Sub BeginUpdate()
            _updateCount += 1
            SuspendLayout()
        End Sub

        Public Sub EndUpdate()
            If _updateCount > 0 Then _updateCount -= 1
            ResumeLayout()
            Invalidate(True)
        End Sub

        ''' <summary>
        ''' Does nothing in this stub. DevExpress completes the grid's initialization at once
        ''' instead of waiting until the control is first shown.
        ''' </summary>
        Public Sub ForceInitialize()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Friend Sub OnProcessGridKey(ByVal e As KeyEventArgs)
            RaiseEvent ProcessGridKey(Me, e)
        End Sub

        Public Sub ExportToXlsx(ByVal filePath As String)
            DevExpress.XtraGrid.Export.GridExporter.ToXlsx(TryCast(_mainView, ColumnView), filePath)
        End Sub

        ''' <summary>
        ''' Writes the XLSX format whatever the file's extension is. DevExpress writes the older
        ''' binary XLS format here.
        ''' </summary>
        Public Sub ExportToXls(ByVal filePath As String)
            ExportToXlsx(filePath)
        End Sub

        Public Sub ExportToPdf(ByVal filePath As String)
            DevExpress.XtraGrid.Export.GridExporter.ToPdf(TryCast(_mainView, ColumnView), filePath)
        End Sub

        Public Sub ExportToCsv(ByVal filePath As String)
            DevExpress.XtraGrid.Export.GridExporter.ToCsv(TryCast(_mainView, ColumnView), filePath)
        End Sub

        Public Sub ShowPrintPreview()
            DevExpress.XtraGrid.Export.GridExporter.Print(TryCast(_mainView, ColumnView), True)
        End Sub

        Public Sub Print()
            DevExpress.XtraGrid.Export.GridExporter.Print(TryCast(_mainView, ColumnView), False)
        End Sub
    End Class

End Namespace

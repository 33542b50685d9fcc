' Stand-in for the vendor's grid lookup settings that involve the grid (the drop-down's
' GridView): which columns the drop-down shows and with which captions.
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraEditors.Repository

    Partial Public Class RepositoryItemGridLookUpEdit
        Private _view As GridView

        ''' <summary>The grid view whose columns the drop-down shows.</summary>
        Public Property PopupView As GridView
            Get
                If _view Is Nothing Then _view = New GridView()
                Return _view
            End Get
            Set(value As GridView)
                _view = value
            End Set
        End Property

        Public Property View As GridView
            Get
                Return PopupView
            End Get
            Set(value As GridView)
                PopupView = value
            End Set
        End Property

        ''' <summary>Gives the view the data source and makes one column per field.</summary>
        Public Sub PopulateViewColumns()
            View.Columns.Clear()
            View.DataSource = DataSource
            If View.Columns.Count = 0 Then View.PopulateColumns()
        End Sub

        ''' <summary>Field name and caption of the view's visible columns in their order, or Nothing
        ''' when the view has no columns.</summary>
        Friend Function GetViewColumns() As IList(Of KeyValuePair(Of String, String))
            If _view Is Nothing OrElse _view.Columns.Count = 0 Then Return Nothing
            Dim cols As New List(Of DevExpress.XtraGrid.Columns.GridColumn)
            For i = 0 To _view.Columns.Count - 1
                If _view.Columns(i).Visible Then cols.Add(_view.Columns(i))
            Next
            If cols.Count = 0 Then Return Nothing
            cols.Sort(Function(a, b) a.VisibleIndex.CompareTo(b.VisibleIndex))
            Return cols.ConvertAll(Function(c) New KeyValuePair(Of String, String)(c.FieldName, If(String.IsNullOrEmpty(c.Caption), c.FieldName, c.Caption)))
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    Partial Public Class GridLookUpEdit
        Protected Overrides Function GetPopupColumns() As IList(Of KeyValuePair(Of String, String))
            Return Properties.GetViewColumns()
        End Function
    End Class

End Namespace

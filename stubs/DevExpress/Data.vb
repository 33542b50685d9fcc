' Stand-in for the vendor's DevExpress.Data namespace: sort orders, summary kinds and the
' event arguments of data-aware views.
Namespace DevExpress.Data

    Public Enum ColumnSortOrder
        None = 0
        Ascending = 1
        Descending = 2
    End Enum

    Public Enum SummaryItemType
        Sum = 0
        Min = 1
        Max = 2
        Count = 3
        Average = 4
        Custom = 5
        None = 6
    End Enum

    Public Enum CustomSummaryProcess
        Start = 0
        Calculate = 1
        Finalize = 2
    End Enum

    Public Enum UnboundColumnType
        Bound = 0
        [Integer] = 1
        [Decimal] = 2
        DateTime = 3
        [String] = 4
        [Boolean] = 5
        [Object] = 6
    End Enum

    Public Class SelectionChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Action As System.ComponentModel.CollectionChangeAction
        Public ReadOnly Property ControllerRow As Integer
        Public Sub New()
            Me.New(System.ComponentModel.CollectionChangeAction.Refresh, -1)
        End Sub
        Public Sub New(ByVal action As System.ComponentModel.CollectionChangeAction, ByVal controllerRow As Integer)
            Me.Action = action : Me.ControllerRow = controllerRow
        End Sub
    End Class

    Public Class CustomSummaryEventArgs
        Inherits EventArgs
        Public ReadOnly Property SummaryProcess As CustomSummaryProcess
        Public ReadOnly Property Item As Object
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property FieldValue As Object
        ''' <summary>
        ''' IsTotalSummary is always True and IsGroupSummary always False in this stub, whereas in
        ''' DevExpress they report whether a total or a group summary is being calculated.
        ''' </summary>
        Public ReadOnly Property IsTotalSummary As Boolean = True
        Public ReadOnly Property IsGroupSummary As Boolean
        Public Property TotalValue As Object
        Public Property TotalValueReady As Boolean
        Public Sub New(ByVal process As CustomSummaryProcess, ByVal item As Object, ByVal rowHandle As Integer, ByVal fieldValue As Object, ByVal totalValue As Object)
            SummaryProcess = process : Me.Item = item : Me.RowHandle = rowHandle : Me.FieldValue = fieldValue : Me.TotalValue = totalValue
        End Sub
    End Class

End Namespace

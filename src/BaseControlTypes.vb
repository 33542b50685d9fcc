' Provides two simple data holders: a string-keyed bag of field values that tolerates missing
' names, and an entry pairing a code with a description, colour and enabled flag. The two classes
' are independent and share no state.
Imports System.Windows.Forms

Public Class DataObjectDados
    Private fieldData As New Dictionary(Of String, Object)()

    Public Default Property Field(ByVal fieldName As String) As Object
        Get
            ' Reading an unknown name yields Nothing instead of throwing KeyNotFoundException.
            If fieldData.ContainsKey(fieldName) Then
                Return fieldData(fieldName)
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As Object)
            ' Assignment adds the name or overwrites it, so duplicates keep only the last value.
            fieldData(fieldName) = value
        End Set
    End Property

    Public Sub AddField(ByVal fieldName As String, ByVal data As Object)
        ' Same add-or-replace behaviour as the indexer setter.
        fieldData(fieldName) = data
    End Sub

    Public Sub RemoveField(ByVal fieldName As String)
        ' Removing a name that is absent does nothing.
        If fieldData.ContainsKey(fieldName) Then
            fieldData.Remove(fieldName)
        End If
    End Sub

    Public Function GetFieldNames() As IEnumerable(Of String)
        ' Keys is a live view, so adding or removing fields while enumerating it throws
        ' InvalidOperationException.
        Return fieldData.Keys
    End Function
End Class

Public Class flpList
    Private myCod As String
    Private myDesc As String
    Private myColor As Drawing.Color
    Private myEnabled As Boolean

    Sub New(ByVal cod As String, ByVal desc As String)
        myCod = cod
        myDesc = desc
        ' New entries start with the system control colour and enabled.
        myColor = SystemColors.Control
        myEnabled = True
    End Sub

    Public Property codigo() As String
        Get
            Return myCod
        End Get
        Set(ByVal value As String)
            myCod = value
        End Set
    End Property

    Public Property desc() As String
        Get
            Return myDesc
        End Get
        Set(ByVal value As String)
            myDesc = value
        End Set
    End Property

    Public Property color() As Drawing.Color
        Get
            Return myColor
        End Get
        Set(ByVal value As Drawing.Color)
            myColor = value
        End Set
    End Property

    Public Property enable() As Boolean
        Get
            Return myEnabled
        End Get
        Set(ByVal value As Boolean)
            myEnabled = value
        End Set
    End Property

End Class

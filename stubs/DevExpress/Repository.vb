' Stand-in for the vendor's DevExpress.XtraEditors.Repository, .Controls and .Mask namespaces:
' the editor settings objects ("Properties" of each editor, or the in-cell editor of a grid
' column), editor buttons and the event arguments editors raise.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Glyph = 0
        Close = 1
        Right = 2
        Left = 3
        Up = 4
        Down = 5
        OK = 6
        Plus = 7
        Minus = 8
        Undo = 9
        Redo = 10
        Delete = 11
        Ellipsis = 12
        Combo = 13
        DropDown = 14
        SpinUp = 15
        SpinDown = 16
        SpinLeft = 17
        SpinRight = 18
        Search = 19
        Clear = 20
        Separator = 21
    End Enum

    Public Enum BorderStyles
        [Default] = 0
        NoBorder = 1
        Simple = 2
        Flat = 3
        HotFlat = 4
        UltraFlat = 5
        Style3D = 6
        Office2003 = 7
    End Enum

    Public Enum BestFitMode
        None = 0
        BestFit = 1
        BestFitResizePopup = 2
    End Enum

    Public Enum TextEditStyles
        Standard = 0
        DisableTextEditor = 1
        HideTextEditor = 2
    End Enum

    Public Enum CameraMenuItemVisibility
        [Auto] = 0
        Always = 1
        Never = 2
    End Enum

    Public Enum PictureSizeMode
        Clip = 0
        Stretch = 1
        Zoom = 2
        StretchHorizontal = 3
        StretchVertical = 4
        Squeeze = 5
    End Enum

    Public Enum CheckStyles
        Standard = 0
        Radio = 1
    End Enum

    Public Enum ShowDropDown
        SingleClick = 0
        DoubleClick = 1
        Never = 2
    End Enum

    Public Enum ExceptionMode
        DisplayError = 0
        ThrowException = 1
        NoAction = 2
        Ignore = 3
    End Enum

    Public Class EditorButtonImageOptions
        Inherits ImageOptions
    End Class

    ''' <summary>A button shown at the right of an editor.</summary>
    Public Class EditorButton
        Private _width As Integer = -1, _enabled As Boolean = True, _visible As Boolean = True
        Friend Collection As EditorButtonCollection
        Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Public Property Caption As String = ""
        Public Property IsLeft As Boolean
        Public Property Tag As Object
        Public Property ToolTip As String = ""
        Public Property Shortcut As KeyShortcut
        Public ReadOnly Property ImageOptions As New EditorButtonImageOptions()
        Public ReadOnly Property Appearance As New AppearanceObject()

        Public Sub New()
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        ''' <summary>
        ''' Unlike DevExpress, this keeps only the image of imageOptions. It drops the four
        ''' appearances, superTip and toolTipAnchor.
        ''' </summary>
        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean,
                       ByVal visible As Boolean, ByVal isLeft As Boolean, ByVal imageOptions As EditorButtonImageOptions,
                       ByVal shortcut As KeyShortcut, ByVal appearance As AppearanceObject, ByVal appearanceHovered As AppearanceObject,
                       ByVal appearancePressed As AppearanceObject, ByVal appearanceDisabled As AppearanceObject,
                       ByVal toolTip As String, ByVal tag As Object, ByVal superTip As Object, ByVal toolTipAnchor As ToolTipAnchor)
            Me.Kind = kind : Me.Caption = caption : _width = width : _enabled = enabled : _visible = visible
            Me.IsLeft = isLeft : Me.Shortcut = shortcut : Me.ToolTip = toolTip : Me.Tag = tag
            If imageOptions IsNot Nothing Then Me.ImageOptions.Image = imageOptions.Image
        End Sub

        ''' <summary>Position in the owner's button collection.</summary>
        Public ReadOnly Property Index As Integer
            Get
                If Collection Is Nothing Then Return -1
                Return Collection.IndexOf(Me)
            End Get
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value : Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Changed()
            End Set
        End Property

        Private Sub Changed()
            If Collection IsNot Nothing Then Collection.NotifyChanged()
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)
        Public Event CollectionChanged As EventHandler
        ''' <summary>The button an editor starts with; a designer's AddRange replaces it.</summary>
        Friend DefaultButton As EditorButton

        Public Sub AddRange(ByVal buttons As EditorButton())
            If Count = 1 AndAlso Me(0) Is DefaultButton Then RemoveAt(0)
            DefaultButton = Nothing
            For Each b In buttons
                Add(b)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            MyBase.InsertItem(index, item)
            item.Collection = Me
            NotifyChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As EditorButton)
            MyBase.SetItem(index, item)
            item.Collection = Me
            NotifyChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Collection = Nothing
            MyBase.RemoveItem(index)
            NotifyChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each b In Me
                b.Collection = Nothing
            Next
            MyBase.ClearItems()
            NotifyChanged()
        End Sub

        Friend Sub NotifyChanged()
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton
        Public Sub New(ByVal button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    Public Class ChangingEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property OldValue As Object
        Public Property NewValue As Object
        Public Sub New(ByVal oldValue As Object, ByVal newValue As Object)
            Me.OldValue = oldValue : Me.NewValue = newValue
        End Sub
    End Class

    Public Class BaseContainerValidateEditorEventArgs
        Inherits CancelEventArgs
        Public Property Value As Object
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
        Public Sub New(ByVal value As Object)
            Me.Value = value
        End Sub
    End Class

    Public Class ExceptionEventArgs
        Inherits EventArgs
        Public Property ErrorText As String = ""
        Public Property ExceptionMode As ExceptionMode
        Public ReadOnly Property Exception As Exception
        Public Sub New(ByVal errorText As String, ByVal exception As Exception)
            Me.ErrorText = errorText : Me.Exception = exception
        End Sub
    End Class

    Public Class CloseUpEventArgs
        Inherits EventArgs
        Public Property Value As Object
        Public Property AcceptValue As Boolean = True
        Public Sub New(ByVal value As Object)
            Me.Value = value
        End Sub
    End Class

    Public Class RadioGroupItem
        Public Property Value As Object
        Public Property Description As String = ""
        Public Property Enabled As Boolean = True
        Public Sub New()
        End Sub
        Public Sub New(ByVal value As Object, ByVal description As String)
            Me.Value = value : Me.Description = description
        End Sub
    End Class

    Public Class RadioGroupItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RadioGroupItem)
        Public Event CollectionChanged As EventHandler
        Public Sub AddRange(ByVal items As RadioGroupItem())
            For Each it In items
                Add(it)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As RadioGroupItem)
            MyBase.InsertItem(index, item)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Mask

    Public Enum MaskType
        None = 0
        DateTime = 1
        DateTimeAdvancingCaret = 2
        Numeric = 3
        RegEx = 4
        Regular = 5
        Simple = 6
        Custom = 7
    End Enum

    ''' <summary>Input mask of a text editor: Numeric takes a .NET numeric format ("n0", "n2",
    ''' "c2"), RegEx a regular expression the whole text must match.</summary>
    Public Class MaskProperties
        Private _type As MaskType, _mask As String = ""
        Public Property UseMaskAsDisplayFormat As Boolean
        Public Property IgnoreMaskBlank As Boolean = True
        Public Property SaveLiteral As Boolean = True
        Public Property ShowPlaceHolders As Boolean = True
        Public Event Changed As EventHandler

        Public Property MaskType As MaskType
            Get
                Return _type
            End Get
            Set(value As MaskType)
                _type = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property EditMask As String
            Get
                Return _mask
            End Get
            Set(value As String)
                _mask = If(value, "") : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property IsNumeric As Boolean
            Get
                Return _type = MaskType.Numeric
            End Get
        End Property

        ''' <summary>Decimal places a numeric mask allows (n0 → 0, n2 → 2; no digits → 2).</summary>
        Public ReadOnly Property NumericDecimals As Integer
            Get
                Dim m = _mask.Trim()
                If m.Length > 1 AndAlso Char.IsLetter(m(0)) Then
                    Dim n As Integer
                    If Integer.TryParse(m.Substring(1).Split(";"c)(0), n) Then Return n
                End If
                If m.Length > 0 AndAlso (m(0) = "d"c OrElse m(0) = "D"c) Then Return 0
                If m.Contains(".") Then Return m.Length - m.IndexOf("."c) - 1
                If m.Length > 0 AndAlso Not Char.IsLetter(m(0)) Then Return 0
                Return 2
            End Get
        End Property

        ''' <summary>Whether the text the user is typing is still allowed.</summary>
        Public Function Accepts(ByVal text As String) As Boolean
            Select Case _type
                Case MaskType.Numeric
                    If text = "" OrElse text = "-" Then Return True
                    Dim sep = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
                    Dim t = text.Replace(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator, "")
                    Dim d As Decimal
                    If Not Decimal.TryParse(t, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, d) Then Return False
                    Dim i = t.IndexOf(sep)
                    Return i < 0 OrElse t.Length - i - sep.Length <= NumericDecimals
                ' Regular masks are run here as .NET regular expressions, the same as RegEx masks,
                ' though DevExpress gives Regular masks their own simpler syntax.
                Case MaskType.RegEx, MaskType.Regular
                    If _mask = "" Then Return True
                    ' The whole text must already match, so Accepts("12") is False under the mask
                    ' \d{3}. A DevExpress RegEx mask lets such an incomplete entry stand while the
                    ' user is still typing.
                    Return System.Text.RegularExpressions.Regex.IsMatch(text, "^(?:" & _mask & ")$")
                ' DateTime, DateTimeAdvancingCaret, Simple and Custom masks put no limit on the
                ' text here, unlike DevExpress, which enforces them while typing.
                Case Else
                    Return True
            End Select
        End Function

        ''' <summary>The value typed text stands for under this mask (Decimal for Numeric).</summary>
        Public Function ParseValue(ByVal text As String) As Object
            If _type <> MaskType.Numeric Then Return text
            Dim nf = Globalization.CultureInfo.CurrentCulture.NumberFormat
            Dim t = If(text, "").Replace(nf.CurrencySymbol, "").Replace(nf.NumberGroupSeparator, "").Trim()
            Dim d As Decimal
            If t = "" Then Return Nothing
            If Decimal.TryParse(t, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, d) Then Return d
            Return Nothing
        End Function

        ''' <summary>The text shown for a value under this mask.</summary>
        Public Function FormatValue(ByVal value As Object, ByVal editing As Boolean) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If _type = MaskType.Numeric AndAlso (TypeOf value Is IConvertible) AndAlso Not TypeOf value Is String Then
                Try
                    Dim d = Convert.ToDecimal(value)
                    ' While editing, a numeric value is shown with the F format and the mask's
                    ' decimal count, so 1234.5 under "n2" becomes "1234.50". The group separator
                    ' that a DevExpress numeric mask keeps is left out.
                    If editing Then Return d.ToString("F" & NumericDecimals)
                    Return d.ToString(If(_mask = "", "G", _mask))
                Catch ex As Exception
                End Try
            End If
            Return Convert.ToString(value)
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    Public Enum ZoomingOperationMode
        [Default] = 0
        MouseWheel = 1
        ControlMouseWheel = 2
    End Enum

    ''' <summary>Settings of an editor. As an editor's Properties it belongs to that editor; as a
    ''' grid column's ColumnEdit, CreateEditor makes the editor that edits a cell with it.
    ''' Events raised here carry the editor as sender.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private _readOnly As Boolean, _nullText As String = "", _updating As Integer
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property AutoHeight As Boolean = True
        Public Property BorderStyle As BorderStyles
        Public Property AllowFocused As Boolean = True
        Public Property AllowMouseWheel As Boolean = True
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default
        Public Property LookAndFeel As New LookAndFeel.UserLookAndFeel()
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject()
        Public ReadOnly Property AppearanceFocused As New AppearanceObject()
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject()
        Public ReadOnly Property DisplayFormat As New FormatInfo()
        Public ReadOnly Property EditFormat As New FormatInfo()
        ''' <summary>The editor this item was made for (Nothing for a grid column's item).</summary>
        Public Property OwnerEdit As Control

        ''' <summary>Raised when a setting the editor shows has changed.</summary>
        Public Event PropertiesChanged As EventHandler
        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event Enter As EventHandler
        Public Event Leave As EventHandler
        Public Event Validating As CancelEventHandler

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) OnPropertiesChanged()
        End Sub

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : OnPropertiesChanged()
            End Set
        End Property

        Public Property NullText As String
            Get
                Return _nullText
            End Get
            Set(value As String)
                _nullText = If(value, "") : OnPropertiesChanged()
            End Set
        End Property

        Public Property NullValuePrompt As String = ""
        Public Property NullValuePromptShowForEmptyValue As Boolean
        Public Property ShowNullValuePromptWhenFocused As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _updating += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub

        Public Sub BeginUpdate()
            _updating += 1
        End Sub

        Public Sub EndUpdate()
            If _updating > 0 Then _updating -= 1
            If _updating = 0 Then OnPropertiesChanged()
        End Sub

        Protected ReadOnly Property IsUpdating As Boolean
            Get
                Return _updating > 0
            End Get
        End Property

        Protected Sub OnPropertiesChanged()
            If _updating = 0 Then RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Text a cell or editor shows for a value.</summary>
        Public Overridable Function GetDisplayText(ByVal editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return NullText
            Return DisplayFormat.GetDisplayText(editValue)
        End Function

        ''' <summary>The editor control this kind of item stands for, using this item as its
        ''' Properties (Nothing where a cell only shows the value).</summary>
        Public Overridable Function CreateEditor() As BaseEdit
            Return Nothing
        End Function

        ' Raisers: the editor passes itself as sender.
        Friend Sub RaiseEditValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent EditValueChanged(sender, e)
        End Sub
        Friend Sub RaiseEditValueChanging(ByVal sender As Object, ByVal e As ChangingEventArgs)
            RaiseEvent EditValueChanging(sender, e)
        End Sub
        Friend Sub RaiseKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            RaiseEvent KeyDown(sender, e)
        End Sub
        Friend Sub RaiseKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            RaiseEvent KeyPress(sender, e)
        End Sub
        Friend Sub RaiseClick(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Click(sender, e)
        End Sub
        Friend Sub RaiseDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent DoubleClick(sender, e)
        End Sub
        Friend Sub RaiseEnter(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Enter(sender, e)
        End Sub
        Friend Sub RaiseLeave(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Leave(sender, e)
        End Sub
        Friend Sub RaiseValidating(ByVal sender As Object, ByVal e As CancelEventArgs)
            RaiseEvent Validating(sender, e)
        End Sub
    End Class

    Public Delegate Sub ChangingEventHandler(ByVal sender As Object, ByVal e As ChangingEventArgs)
    Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)
    Public Delegate Sub ContextItemClickEventHandler(ByVal sender As Object, ByVal e As ContextItemClickEventArgs)

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private _maxLength As Integer
        Public ReadOnly Property Mask As New MaskProperties()
        Public Property ValidateOnEnterKey As Boolean
        Public Property HideSelection As Boolean = True
        Public Property CharacterCasing As CharacterCasing = CharacterCasing.Normal
        Public Property PasswordChar As Char = ChrW(0)
        Public Property UseSystemPasswordChar As Boolean

        Public Sub New()
            AddHandler Mask.Changed, Sub(s, e) OnPropertiesChanged()
        End Sub

        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                _maxLength = value : OnPropertiesChanged()
            End Set
        End Property

        Public Overrides Function GetDisplayText(ByVal editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return NullText
            ' The numeric mask formats the display text whether or not UseMaskAsDisplayFormat is
            ' set, and DisplayFormat is then skipped. In DevExpress the mask formats display text
            ' only when UseMaskAsDisplayFormat is True.
            If Mask.MaskType = MaskType.Numeric Then Return Mask.FormatValue(editValue, False)
            Return MyBase.GetDisplayText(editValue)
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Return New TextEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True
        Public Property AcceptsTab As Boolean
        Public Property AcceptsReturn As Boolean = True

        Public Overrides Function CreateEditor() As BaseEdit
            Return New MemoEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Private _style As TextEditStyles
        Public ReadOnly Property Buttons As New EditorButtonCollection()
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        Public Sub New()
            AddHandler Buttons.CollectionChanged, Sub(s, e) OnPropertiesChanged()
        End Sub

        Public Property TextEditStyle As TextEditStyles
            Get
                Return _style
            End Get
            Set(value As TextEditStyles)
                _style = value : OnPropertiesChanged()
            End Set
        End Property

        ''' <summary>
        ''' ButtonPressed and ButtonClick are raised together here, ButtonPressed first. DevExpress
        ''' raises ButtonPressed when the mouse button goes down and ButtonClick only after a full
        ''' click.
        ''' </summary>
        Friend Sub RaiseButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)
            RaiseEvent ButtonPressed(sender, e)
            RaiseEvent ButtonClick(sender, e)
        End Sub

        Public Overrides Function CreateEditor() As BaseEdit
            Return New ButtonEdit(Me)
        End Function
    End Class

    ''' <summary>Settings of editors with a drop-down.</summary>
    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit
        Public Property ActionButtonIndex As Integer
        Public Property ShowDropDown As ShowDropDown = ShowDropDown.SingleClick
        Public Property ImmediatePopup As Boolean
        Public Property PopupFormMinSize As Size
        Public Property PopupFormSize As Size
        Public Property PopupWidthMode As PopupWidthMode
        Public Property PopupSizeable As Boolean = True
        Public Property CloseOnOuterMouseClick As DefaultBoolean = DefaultBoolean.Default
        Public Property AcceptEditorTextAsNewValue As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject()
        Public Event Popup As EventHandler
        Public Event QueryPopUp As CancelEventHandler
        Public Event CloseUp As EventHandler(Of CloseUpEventArgs)
        Public Event Closed As EventHandler

        Public Sub New()
            Buttons.DefaultButton = New EditorButton(ButtonPredefines.Combo)
            Buttons.Add(Buttons.DefaultButton)
        End Sub

        Friend Sub RaisePopup(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Popup(sender, e)
        End Sub
        Friend Sub RaiseQueryPopUp(ByVal sender As Object, ByVal e As CancelEventArgs)
            RaiseEvent QueryPopUp(sender, e)
        End Sub
        Friend Sub RaiseCloseUp(ByVal sender As Object, ByVal e As CloseUpEventArgs)
            RaiseEvent CloseUp(sender, e)
        End Sub
        Friend Sub RaiseClosed(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Closed(sender, e)
        End Sub
    End Class

    ''' <summary>Lookup settings: the rows of DataSource, ValueMember gives the edit value and
    ''' DisplayMember the text.</summary>
    Public Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemPopupBase
        Private _dataSource As Object, _displayMember As String = "", _valueMember As String = ""
        Public Property BestFitMode As BestFitMode
        Public Property UseCtrlScroll As Boolean
        Public Property ShowFooter As Boolean = True
        Public Property TextEditStyleSearch As Boolean

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value : OnDataSourceChanged()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "") : OnPropertiesChanged()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "") : OnPropertiesChanged()
            End Set
        End Property

        Protected Overridable Sub OnDataSourceChanged()
            OnPropertiesChanged()
        End Sub

        ''' <summary>The rows of the data source, as the list a CurrencyManager would show.</summary>
        Public Function GetRows() As IList
            Return ListOf(_dataSource)
        End Function

        Friend Shared Function ListOf(ByVal source As Object) As IList
            If source Is Nothing Then Return New ArrayList()
            If TypeOf source Is BindingSource Then Return DirectCast(source, BindingSource).List
            If TypeOf source Is DataTable Then Return DirectCast(source, DataTable).DefaultView
            If TypeOf source Is DataSet AndAlso DirectCast(source, DataSet).Tables.Count > 0 Then Return DirectCast(source, DataSet).Tables(0).DefaultView
            If TypeOf source Is IListSource Then Return DirectCast(source, IListSource).GetList()
            If TypeOf source Is IList Then Return DirectCast(source, IList)
            If TypeOf source Is IEnumerable Then
                Dim l As New ArrayList()
                For Each o In DirectCast(source, IEnumerable)
                    l.Add(o)
                Next
                Return l
            End If
            Return New ArrayList()
        End Function

        ''' <summary>A field of a row (DataRowView, DataRow or object property).</summary>
        Public Shared Function GetFieldValue(ByVal row As Object, ByVal field As String) As Object
            If row Is Nothing Then Return Nothing
            If String.IsNullOrEmpty(field) Then Return row
            If TypeOf row Is DataRowView Then
                Dim drv = DirectCast(row, DataRowView)
                If drv.Row.Table.Columns.Contains(field) Then Return drv(field)
                Return Nothing
            End If
            If TypeOf row Is DataRow Then
                Dim dr = DirectCast(row, DataRow)
                If dr.Table.Columns.Contains(field) Then Return dr(field)
                Return Nothing
            End If
            Dim pd = TypeDescriptor.GetProperties(row).Find(field, True)
            If pd Is Nothing Then Return Nothing
            Return pd.GetValue(row)
        End Function

        ''' <summary>Value equality that tolerates the types a caller passes (String vs Integer...).</summary>
        Public Shared Function SameValue(ByVal a As Object, ByVal b As Object) As Boolean
            Dim an = a Is Nothing OrElse IsDBNull(a), bn = b Is Nothing OrElse IsDBNull(b)
            If an OrElse bn Then Return an AndAlso bn
            If a.Equals(b) Then Return True
            Try
                If TypeOf a Is String OrElse TypeOf b Is String Then
                    Return String.Equals(Convert.ToString(a).Trim(), Convert.ToString(b).Trim(), StringComparison.OrdinalIgnoreCase)
                End If
                If IsNumeric(a) AndAlso IsNumeric(b) Then Return Convert.ToDecimal(a) = Convert.ToDecimal(b)
            Catch ex As Exception
            End Try
            Return False
        End Function

        ''' <summary>Index in the rows of the row whose ValueMember equals the value, or -1.</summary>
        Public Function FindRowIndexByValue(ByVal value As Object) As Integer
            If value Is Nothing OrElse IsDBNull(value) Then Return -1
            Dim rows = GetRows()
            For i = 0 To rows.Count - 1
                If SameValue(GetFieldValue(rows(i), _valueMember), value) Then Return i
            Next
            Return -1
        End Function

        Public Function GetRowByKeyValue(ByVal keyValue As Object) As Object
            Dim i = FindRowIndexByValue(keyValue)
            If i < 0 Then Return Nothing
            Return GetRows()(i)
        End Function

        ''' <summary>The ValueMember value of the row at an index of the rows.</summary>
        Public Function GetKeyValue(ByVal rowIndex As Integer) As Object
            Dim rows = GetRows()
            If rowIndex < 0 OrElse rowIndex >= rows.Count Then Return Nothing
            Return GetFieldValue(rows(rowIndex), _valueMember)
        End Function

        Public Function GetDisplayValueByKeyValue(ByVal keyValue As Object) As Object
            Dim r = GetRowByKeyValue(keyValue)
            If r Is Nothing Then Return Nothing
            Return GetFieldValue(r, If(_displayMember = "", _valueMember, _displayMember))
        End Function

        Public Overrides Function GetDisplayText(ByVal editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return NullText
            If TypeOf editValue Is String AndAlso CStr(editValue) = "" AndAlso FindRowIndexByValue(editValue) < 0 Then Return NullText
            Dim r = GetRowByKeyValue(editValue)
            If r Is Nothing Then Return Convert.ToString(editValue)
            Return Convert.ToString(GetFieldValue(r, If(_displayMember = "", _valueMember, _displayMember)))
        End Function

        ''' <summary>The ValueMember value of the first row whose display text is the text, or Nothing.</summary>
        Public Function FindValueByDisplayText(ByVal text As String) As Object
            For Each r In GetRows()
                If String.Equals(Convert.ToString(GetFieldValue(r, If(_displayMember = "", _valueMember, _displayMember))), text, StringComparison.OrdinalIgnoreCase) Then
                    Return GetFieldValue(r, _valueMember)
                End If
            Next
            Return Nothing
        End Function
    End Class


    ''' <summary>Lookup whose drop-down is a grid (View / PopupView is the grid's GridView).</summary>
    Partial Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItemLookUpEditBase

        Public Overrides Function CreateEditor() As BaseEdit
            Return New GridLookUpEdit(Me)
        End Function
    End Class


    Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemPopupBase
        Public Property Precision As Integer = 6
        Public Property EditMask As String
            Get
                Return Mask.EditMask
            End Get
            Set(value As String)
                Mask.EditMask = value
            End Set
        End Property

        Public Sub New()
            Mask.MaskType = MaskType.Numeric
        End Sub

        Public Overrides Function GetDisplayText(ByVal editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return NullText
            ' Likewise, a non-empty EditMask formats the display text regardless of
            ' UseMaskAsDisplayFormat. Without a mask the value's plain string is shown, so
            ' DisplayFormat is never consulted for a calculator item.
            If Mask.EditMask <> "" Then Return Mask.FormatValue(editValue, False)
            Return Convert.ToString(editValue)
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Return New CalcEdit(Me)
        End Function
    End Class


    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase
        Private _min As Date = Date.MinValue, _max As Date = Date.MinValue
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTimeEdit()
        Public Property ShowClear As Boolean = True
        Public Property ShowToday As Boolean = True

        Public Sub New()
            DisplayFormat.FormatType = FormatType.DateTime
            DisplayFormat.FormatString = "d"
            EditFormat.FormatType = FormatType.DateTime
            EditFormat.FormatString = "d"
        End Sub

        Public Property MinValue As Date
            Get
                Return _min
            End Get
            Set(value As Date)
                _min = value : OnPropertiesChanged()
            End Set
        End Property

        Public Property MaxValue As Date
            Get
                Return _max
            End Get
            Set(value As Date)
                _max = value : OnPropertiesChanged()
            End Set
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Return New DateEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
        Public Sub New()
            DisplayFormat.FormatType = FormatType.DateTime
            DisplayFormat.FormatString = "t"
        End Sub

    End Class


    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String = "Check"
        Public Property AutoWidth As Boolean
        Public Property CheckStyle As CheckStyles
        Public Property GlyphAlignment As HorzAlignment
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property AllowGrayed As Boolean
        Public Event CheckedChanged As EventHandler

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : OnPropertiesChanged()
            End Set
        End Property

        Friend Sub RaiseCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent CheckedChanged(sender, e)
        End Sub

        Public Overrides Function GetDisplayText(ByVal editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return ""
            Return If(IsChecked(editValue), "☑", "☐")
        End Function

        ''' <summary>Whether a value means checked.</summary>
        Public Function IsChecked(ByVal value As Object) As Boolean
            ' AllowGrayed has no effect here: Nothing or DBNull reads as unchecked, and
            ' GetDisplayText gives an empty cell. DevExpress with AllowGrayed shows such a value
            ' as the indeterminate state.
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            If RepositoryItemLookUpEditBase.SameValue(value, ValueChecked) Then Return True
            If TypeOf value Is Boolean Then Return CBool(value)
            Try
                Return CBool(value)
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Return New CheckEdit(Me)
        End Function
    End Class

    Public Class PictureCaption
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public Property Visible As Boolean
        Public Property Text As String = ""
    End Class

    Public Class ContextButtonOptions
        Public Property BottomPanelColor As Color
        Public Property TopPanelColor As Color
        Public Property BottomPanelPadding As Padding
        Public Property TopPanelPadding As Padding
        Public Property DisabledStateOpacity As Single = 1
        Public Property NormalStateOpacity As Single = 1
        Public Property HoverStateOpacity As Single = 1
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Private _sizeMode As PictureSizeMode, _menu As ContextMenuStrip
        Public Property AllowZoomOnMouseWheel As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowCameraMenuItem As CameraMenuItemVisibility
        Public Property ShowMenu As Boolean = True
        Public Property ShowZoomSubMenu As DefaultBoolean = DefaultBoolean.Default
        Public Property ZoomAccelerationFactor As Double = 1
        Public Property ZoomingOperationMode As ZoomingOperationMode
        Public Property PictureStoreMode As Integer
        Public ReadOnly Property Caption As New PictureCaption()
        Public ReadOnly Property ContextButtonOptions As New ContextButtonOptions()
        Public ReadOnly Property ContextButtons As New ContextItemCollection()
        Public Event ContextButtonClick As ContextItemClickEventHandler

        Public Property SizeMode As PictureSizeMode
            Get
                Return _sizeMode
            End Get
            Set(value As PictureSizeMode)
                _sizeMode = value : OnPropertiesChanged()
            End Set
        End Property

        Public Property ContextMenuStrip As ContextMenuStrip
            Get
                Return _menu
            End Get
            Set(value As ContextMenuStrip)
                _menu = value : OnPropertiesChanged()
            End Set
        End Property

        Friend Sub RaiseContextButtonClick(ByVal sender As Object, ByVal e As ContextItemClickEventArgs)
            RaiseEvent ContextButtonClick(sender, e)
        End Sub

        Public Overrides Function GetDisplayText(ByVal editValue As Object) As String
            Return ""
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Return New PictureEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        Public ReadOnly Property Items As New RadioGroupItemCollection()
        Public Property Columns As Integer

        Public Sub New()
            AddHandler Items.CollectionChanged, Sub(s, e) OnPropertiesChanged()
        End Sub

        Public Overrides Function GetDisplayText(ByVal editValue As Object) As String
            For Each it In Items
                If RepositoryItemLookUpEditBase.SameValue(it.Value, editValue) Then Return it.Description
            Next
            Return MyBase.GetDisplayText(editValue)
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Return New RadioGroup(Me)
        End Function
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 100
        Public Property ShowTitle As Boolean
        Public Property PercentView As Boolean = True

        Public Overrides Function GetDisplayText(ByVal editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return ""
            ' PercentView only appends a percent sign to the raw value and ignores Minimum and
            ' Maximum. For example, 50 with Maximum 200 shows "50%" here, while DevExpress shows
            ' the position as a share of the range, 25%.
            Return Convert.ToString(editValue) & If(PercentView, "%", "")
        End Function
    End Class

    Public Class RepositoryItemPageNumberEdit
        Inherits RepositoryItemTextEdit
        Public Property Orientation As PagerOrientation
    End Class

    ''' <summary>The editors a form's components hold for grids (designer AddRange).</summary>
    Public Class RepositoryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RepositoryItem)
        Public Sub AddRange(ByVal items As RepositoryItem())
            For Each it In items
                Add(it)
            Next
        End Sub
    End Class

    Public Class PersistentRepository
        Inherits Component
        Public ReadOnly Property Items As New RepositoryItemCollection()
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
    End Class

End Namespace

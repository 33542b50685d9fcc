' Stand-in for the vendor's DevExpress.XtraWaitForm progress panel (a caption, a description
' and a moving progress bar) and DevExpress.Images image cache.
Imports DevExpress.Utils

Namespace DevExpress.XtraWaitForm

    Public Class ProgressPanel
        Inherits Control

        Private ReadOnly _caption As Label, _description As Label, _bar As ProgressBar
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property AppearanceCaption As New AppearanceObject()
        Public ReadOnly Property AppearanceDescription As New AppearanceObject()
        Public Property WaitAnimationType As Animation.WaitingAnimatorType
        Public Property BarAnimationElementThickness As Integer
        Public Property AnimationToTextDistance As Integer
        ''' <summary>
        ''' ProgressPanel never reads ShowCaption, ShowDescription or WaitAnimationType, so both
        ''' labels and the marquee bar always show. DevExpress hides the caption or the description
        ''' when these are False.
        ''' </summary>
        Public Property ShowCaption As Boolean = True
        Public Property ShowDescription As Boolean = True

        Public Sub New()
            _bar = New ProgressBar() With {.Style = ProgressBarStyle.Marquee, .Dock = DockStyle.Left, .Width = 60, .MarqueeAnimationSpeed = 30}
            _caption = New Label() With {.Dock = DockStyle.Top, .Height = 20, .Font = New Font(Control.DefaultFont, FontStyle.Bold), .Text = "Please Wait"}
            _description = New Label() With {.Dock = DockStyle.Top, .Height = 20, .Text = "Loading ..."}
            Controls.Add(_description)
            Controls.Add(_caption)
            Controls.Add(_bar)
            Size = New Size(246, 66)
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub

        Public Property Caption As String
            Get
                Return _caption.Text
            End Get
            Set(value As String)
                _caption.Text = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return _description.Text
            End Get
            Set(value As String)
                _description.Text = value
            End Set
        End Property
    End Class

End Namespace

Namespace DevExpress.Images

    ''' <summary>The vendor's built-in icon library is not available here: an image is read
    ''' from the file of that name next to the program, Nothing when there is none.</summary>
    Public Class ImageResourceCache
        Public Shared ReadOnly Property [Default] As New ImageResourceCache()

        Public Function GetImage(ByVal name As String) As Image
            Dim path = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name.Replace("/"c, IO.Path.DirectorySeparatorChar))
            If IO.File.Exists(path) Then Return Image.FromFile(path)
            Return Nothing
        End Function
    End Class

End Namespace

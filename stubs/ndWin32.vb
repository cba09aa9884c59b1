' Stand-in for the maker's control library selmevio.ndWin32 (skinned forms and controls).
' Plain Windows Forms controls: no skin, no images.
Namespace selmevio.ndWin32

    ''' <summary>A form that calls InitControls and SetInterface once, when it loads.</summary>
    Public Class GuiBaseForm
        Inherits Form

        ''' <summary>Registers a control of the form; one not yet placed goes on the form.</summary>
        Public Sub AddToControl(ByVal ctrl As Control)
            If ctrl IsNot Nothing AndAlso ctrl.Parent Is Nothing Then Me.Controls.Add(ctrl)
        End Sub

        Protected Overridable Sub InitControls()
        End Sub

        Protected Overridable Sub SetInterface()
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            InitControls()
            SetInterface()
            MyBase.OnLoad(e)
        End Sub
    End Class

    Public Class ndPictureButton
        Inherits Button
    End Class

    Public Class DropDownButton
        Inherits Button
    End Class

    Public Class ndPanel
        Inherits Panel
    End Class

    Public Class NDLine
        Inherits Label
        Public Sub New()
            Me.Height = 1
            Me.BorderStyle = BorderStyle.FixedSingle
        End Sub
    End Class

    Public Class ndPictureBox
        Inherits PictureBox
    End Class

    Public Class ndPicture
        Inherits PictureBox
    End Class

    Public Class ndCheckBox
        Inherits CheckBox
    End Class

    Public Structure ndGuiPositionStructure
        Public Left, Top, Width, Height As Integer
    End Structure

    ''' <summary>A date picker whose value may be empty (Nothing) while its box is unchecked.</summary>
    Public Class VBNullDatePicker
        Inherits DateTimePicker
        Public Sub New()
            Me.ShowCheckBox = True
        End Sub

        Public Shadows Property Value() As Object
            Get
                If Me.Checked Then Return MyBase.Value
                Return Nothing
            End Get
            Set(ByVal v As Object)
                Me.Checked = v IsNot Nothing
                If v IsNot Nothing Then MyBase.Value = CDate(v)
            End Set
        End Property
    End Class

    Public Class WaitForm
        Inherits Form
        Public Sub New()
            Me.Text = "Please wait..."
        End Sub
    End Class

End Namespace

' Stand-in for the VIBlend.Utilities and VIBlend.WinForms.Controls libraries, which no
' registry serves. Each control is the Windows Forms control it stands for, with the few
' members DrasaRex uses; it draws as that plain control, not with VIBlend's themes.

Namespace VIBlend.Utilities

    ''' <summary>The theme number a control is drawn with; the program only sets it.</summary>
    Public Enum VIBLEND_THEME
        [DEFAULT]
    End Enum

    ''' <summary>Holds the licence text the program sets; nothing reads or checks it.</summary>
    Public Class Licensing
        Public Shared Property LicenseContent As String
    End Class

End Namespace

Namespace VIBlend.WinForms.Controls

    ''' <summary>A TrackBar whose Scroll event carries ScrollEventArgs, as VIBlend's does.</summary>
    Public Class vTrackBar
        Inherits TrackBar

        Public Shadows Event Scroll As ScrollEventHandler

        Protected Overrides Sub OnScroll(e As EventArgs)
            MyBase.OnScroll(e)
            RaiseEvent Scroll(Me, New ScrollEventArgs(ScrollEventType.ThumbPosition, Value))
        End Sub
    End Class

    Public Class vCheckBox
        Inherits CheckBox

        Public Property VIBlendTheme As VIBlend.Utilities.VIBLEND_THEME
    End Class

    ''' <summary>
    ''' A ProgressBar that takes a Maximum below its Minimum without throwing, as the program
    ''' expects when it sets Maximum to the count of an empty list less one (-1).
    ''' </summary>
    Public Class vProgressBar
        Inherits ProgressBar

        Public Shadows Property Maximum As Integer
            Get
                Return MyBase.Maximum
            End Get
            Set(value As Integer)
                MyBase.Maximum = Math.Max(value, 0)
            End Set
        End Property
    End Class

    Public Class vCircularProgressBar
        Inherits vProgressBar
    End Class

    Public Class vComboBox
        Inherits ComboBox
    End Class

    Public Class vTextBox
        Inherits TextBox
    End Class

    Public Class vLabel
        Inherits Label
    End Class

    Public Class vGroupBox
        Inherits GroupBox
    End Class

    Public Class vTabControl
        Inherits TabControl
    End Class

    Public Class vTabPage
        Inherits TabPage
    End Class

    Public Class vNumericUpDown
        Inherits NumericUpDown
    End Class

End Namespace

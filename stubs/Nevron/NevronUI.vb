' Stand-in for the Nevron user interface controls (Nevron.UI.WinForm.Controls). Each control is the
' Windows Forms control it resembles (NButton a Button, NComboBox a ComboBox ...), so clicks, text,
' items, values and their events behave as on a plain form; the look-and-feel palette is only kept.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.Nevron.UI.WinForm.Controls

    Public Enum ColorScheme
        Control
        Blue
        NavyBlue
        Custom
    End Enum

    ''' <summary>The colours of a control's look; kept as given.</summary>
    Public Class NPalette
        Public Property Scheme As ColorScheme = ColorScheme.Control
        Public Property BaseScheme As ColorScheme = ColorScheme.Control
        Public Property Window As Color
        Public Property WindowText As Color
        Public Property Control As Color
        Public Property ControlText As Color
        Public Property ControlLight As Color
        Public Property ControlDark As Color
        Public Property ControlBorder As Color
        Public Property SelectedBorder As Color
        Public Property SecondaryBorder As Color
        Public Property Highlight As Color
        Public Property HighlightText As Color
        Public Property HighlightLight As Color
        Public Property HighlightDark As Color
        Public Property PressedLight As Color
        Public Property PressedDark As Color
        Public Property CheckedLight As Color
        Public Property CheckedDark As Color
        Public Property Menu As Color
        Public Property MenuText As Color
    End Class

    Public Class NButtonProperties
        Public Property BorderOffset As Integer
    End Class

    Public Class NButton
        Inherits Button
    End Class

    Public Class NCheckBox
        Inherits CheckBox
        Public ReadOnly Property ButtonProperties As New NButtonProperties()
        Public ReadOnly Property Palette As New NPalette()
    End Class

    Public Class NComboBox
        Inherits ComboBox
    End Class

    Public Class NTextBox
        Inherits TextBox
    End Class

    Public Class NGroupBox
        Inherits GroupBox
        Public Property ImageIndex As Integer = -1
    End Class

    Public Class NNumericUpDown
        Inherits NumericUpDown
        Public ReadOnly Property Palette As New NPalette()
    End Class

    Public Class NDateTimePicker
        Inherits DateTimePicker
    End Class

End Namespace

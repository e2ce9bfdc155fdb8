' Stand-in for the MetroFramework UI library: the plain WinForms form and controls it builds on
Imports System.Windows.Forms

Namespace MetroFramework.Forms
    ''' <summary>
    ''' A plain Form here, without the real MetroForm's own painted border and title bar.
    ''' </summary>
    Public Class MetroForm
        Inherits Form
    End Class
End Namespace

Namespace MetroFramework.Controls
    Public Class MetroDateTime
        Inherits DateTimePicker
    End Class

    Public Class MetroComboBox
        Inherits ComboBox
        Public Property UseSelectable As Boolean = True
    End Class

    Public Class MetroButton
        Inherits Button
        Public Property UseSelectable As Boolean = True
    End Class

    Public Class MetroPanel
        Inherits Panel
        Public Property HorizontalScrollbarBarColor As Boolean = True
        Public Property HorizontalScrollbarHighlightOnWheel As Boolean
        Public Property HorizontalScrollbarSize As Integer = 10
        Public Property VerticalScrollbarBarColor As Boolean = True
        Public Property VerticalScrollbarHighlightOnWheel As Boolean
        Public Property VerticalScrollbarSize As Integer = 10
    End Class
End Namespace

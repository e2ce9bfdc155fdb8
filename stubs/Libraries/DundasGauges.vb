' Stand-in for the Dundas Gauge for WinForms library: a plain gauge control
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms

Namespace Dundas.Gauges.WinControl
    Public Enum BackFrameShape
        Rectangular
    End Enum

    Public Enum BackFrameStyle
        None
        Simple
        Edged
    End Enum

    Public Enum GlassEffect
        None
        Simple
    End Enum

    Public Enum FontUnit
        [Default]
        Percent
    End Enum

    Public Enum GradientType
        None
    End Enum

    Public Enum NumericIndicatorStyle
        Digital7Segment
    End Enum

    Public Enum ShowSign
        NegativeOnly
    End Enum

    ' Location and Size of an item are in percent of the container.
    Public Class GaugeLocation
        Public Property X As Single
        Public Property Y As Single
    End Class

    Public Class GaugeSize
        Public Property Width As Single
        Public Property Height As Single
    End Class

    Public Class GaugeObject
        Friend Owner As Control

        Protected Sub Changed()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class NamedItem
        Inherits GaugeObject
        Public Property Name As String = ""
    End Class

    Public Class GaugeCollection(Of T As NamedItem)
        Inherits Collection(Of T)
        Private ReadOnly container As Control

        Friend Sub New(container As Control)
            Me.container = container
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each i As T In Me
                    If i.Name = name Then Return i
                Next
                Throw New ArgumentException("No item named " & name)
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            item.Owner = container
            MyBase.InsertItem(index, item)
            If container IsNot Nothing Then container.Invalidate()
        End Sub
    End Class

    Public Class BackFrame
        Inherits GaugeObject
        Private _backColor As Color
        ''' <summary>
        ''' These are stored only: the stub paints the back frame as a plain BackColor fill of the
        ''' whole control, whereas Dundas uses the gradient, frame width, shadow, glass, shape and
        ''' style settings to draw the frame.
        ''' </summary>
        Public Property BackGradientEndColor As Color
        Public Property FrameGradientEndColor As Color
        Public Property FrameWidth As Single
        Public Property ShadowOffset As Single
        Public Property GlassEffect As GlassEffect
        Public Property Shape As BackFrameShape
        Public Property Style As BackFrameStyle

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                Changed()
            End Set
        End Property
    End Class

    Public MustInherit Class GaugeItem
        Inherits NamedItem
        Private _visible As Boolean = True
        Private _backColor As Color
        Public Property Parent As String = ""
        Public ReadOnly Property Location As New GaugeLocation
        Public ReadOnly Property Size As New GaugeSize
        Public Property BackGradientEndColor As Color
        Public Property BorderColor As Color

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                Changed()
            End Set
        End Property

        Friend MustOverride Sub Paint(g As Graphics, r As RectangleF, side As Single)

        Protected Sub FillBack(g As Graphics, r As RectangleF)
            If BackColor.A = 0 Then Return
            Using b As New SolidBrush(BackColor)
                g.FillRectangle(b, r)
            End Using
        End Sub

        Protected Shared Sub DrawText(g As Graphics, text As String, font As Font, color As Color, r As RectangleF, align As ContentAlignment)
            Dim a As Integer = CInt(align)
            Using f As New StringFormat With {
                    .Alignment = If((a And &H111) <> 0, StringAlignment.Near, If((a And &H222) <> 0, StringAlignment.Center, StringAlignment.Far)),
                    .LineAlignment = If(a < &H10, StringAlignment.Near, If(a < &H100, StringAlignment.Center, StringAlignment.Far))},
                  b As New SolidBrush(color)
                g.DrawString(text, font, b, r, f)
            End Using
        End Sub
    End Class

    Public Class GaugeLabel
        Inherits GaugeItem
        Private _text As String = ""
        Public Property Font As Font = SystemFonts.DefaultFont
        Public Property FontUnit As FontUnit
        Public Property TextAlignment As ContentAlignment = ContentAlignment.TopLeft
        Public Property TextColor As Color = Color.Black

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                Changed()
            End Set
        End Property

        Friend Overrides Sub Paint(g As Graphics, r As RectangleF, side As Single)
            FillBack(g, r)
            If FontUnit <> FontUnit.Percent Then
                DrawText(g, Text, Font, TextColor, r, TextAlignment)
                Return
            End If
            Using f As New Font(Font.FontFamily, Math.Max(1.0F, Font.Size * side / 100), Font.Style, GraphicsUnit.Pixel)
                DrawText(g, Text, f, TextColor, r, TextAlignment)
            End Using
        End Sub
    End Class

    Public Class NumericIndicator
        Inherits GaugeItem
        Private _value As Double
        Private _decimals As Integer
        Public Property BackGradientType As GradientType
        Public Property BorderWidth As Integer
        Public Property DecimalColor As Color
        Public Property DigitColor As Color = Color.Black
        Public Property Digits As Integer = 6
        Public Property LedDimColor As Color
        Public Property RefreshRate As Double
        Public Property SeparatorColor As Color
        Public Property ShowDecimalPoint As Boolean = True
        Public Property ShowLeadingZeros As Boolean
        Public Property ShowSign As ShowSign
        Public Property Style As NumericIndicatorStyle
        Public Property ValueSource As String = ""

        Public Property Value As Double
            Get
                Return _value
            End Get
            Set(value As Double)
                _value = value
                Changed()
            End Set
        End Property

        Public Property Decimals As Integer
            Get
                Return _decimals
            End Get
            Set(value As Integer)
                _decimals = value
                Changed()
            End Set
        End Property

        ''' <summary>
        ''' The value is drawn as right-aligned bold monospace text, whereas the Dundas
        ''' Digital7Segment style draws seven-segment digits; the LED dim, decimal, separator and
        ''' border settings and RefreshRate are not used here.
        ''' </summary>
        Friend Overrides Sub Paint(g As Graphics, r As RectangleF, side As Single)
            FillBack(g, r)
            Dim s As String = Math.Abs(Value).ToString("F" & Math.Max(0, Decimals), CultureInfo.InvariantCulture)
            If ShowLeadingZeros Then s = s.PadLeft(Digits, "0"c)
            If Value < 0 Then s = "-" & s
            Dim em As Single = Math.Min(r.Height * 0.8F, r.Width / (Math.Max(Digits, s.Length) * 0.6F))
            If em < 1 Then Return
            Using f As New Font(FontFamily.GenericMonospace, em, FontStyle.Bold, GraphicsUnit.Pixel)
                DrawText(g, s, f, DigitColor, r, ContentAlignment.MiddleRight)
            End Using
        End Sub
    End Class

    Public Class State
        Inherits NamedItem
        Public Property FillColor As Color
        Public Property FillGradientEndColor As Color
    End Class

    Public Class StateIndicator
        Inherits GaugeItem
        Public Property FillColor As Color
        Public Property FillGradientEndColor As Color
        Public ReadOnly Property States As New GaugeCollection(Of State)(Nothing)

        ''' <summary>
        ''' This fills an ellipse in FillColor and never looks at States, whereas in Dundas the
        ''' states decide the indicator's fill.
        ''' </summary>
        Friend Overrides Sub Paint(g As Graphics, r As RectangleF, side As Single)
            Using b As New SolidBrush(FillColor)
                g.FillEllipse(b, r)
            End Using
        End Sub
    End Class

    Public Class InputValue
        Inherits NamedItem
    End Class

    Public Class GaugeContainer
        Inherits Control
        Implements ISupportInitialize
        Public Property RefreshRate As Double
        Public Property SelectionBorderColor As Color
        Public ReadOnly Property BackFrame As BackFrame
        Public ReadOnly Property Labels As GaugeCollection(Of GaugeLabel)
        Public ReadOnly Property NumericIndicators As GaugeCollection(Of NumericIndicator)
        Public ReadOnly Property StateIndicators As GaugeCollection(Of StateIndicator)
        Public ReadOnly Property Values As GaugeCollection(Of InputValue)

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw, True)
            BackFrame = New BackFrame With {.Owner = Me}
            Labels = New GaugeCollection(Of GaugeLabel)(Me)
            NumericIndicators = New GaugeCollection(Of NumericIndicator)(Me)
            StateIndicators = New GaugeCollection(Of StateIndicator)(Me)
            Values = New GaugeCollection(Of InputValue)(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If BackFrame.BackColor.A > 0 Then
                Using b As New SolidBrush(BackFrame.BackColor)
                    e.Graphics.FillRectangle(b, ClientRectangle)
                End Using
            End If
            Dim w As Single = ClientSize.Width / 100.0F, h As Single = ClientSize.Height / 100.0F
            For Each items As IEnumerable(Of GaugeItem) In New IEnumerable(Of GaugeItem)() {StateIndicators, NumericIndicators, Labels}
                For Each it As GaugeItem In items
                    If it.Visible Then it.Paint(e.Graphics, New RectangleF(it.Location.X * w, it.Location.Y * h, it.Size.Width * w, it.Size.Height * h), Math.Min(ClientSize.Width, ClientSize.Height))
                Next
            Next
        End Sub
    End Class
End Namespace

Imports System.Drawing.Drawing2D

''' <summary>
''' The bitrate, volume and mic sliders: the framework's TrackBar under the names Form1 uses. The
''' appearance settings the designer gives are kept as plain properties; the slider is drawn by the
''' TrackBar itself.
''' </summary>
Public Class gTrackBar
    Inherits TrackBar

    ''' <summary>
    ''' Each of these enums has one member, which is also its zero value, so a property of such a
    ''' type reads that member until something assigns it.
    ''' </summary>
    Public Enum eBrushStyle
        Linear2
    End Enum
    Public Enum eShape
        Rectangle
    End Enum
    Public Enum eTickType
        Middle
    End Enum
    Public Enum eValueBox
        None
    End Enum

    Public Sub New()
        ' Without this style, setting BackColor to a color whose alpha is below 255 throws
        ' ArgumentException.
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    ''' <summary>
    ''' MinValue and MaxValue keep no value of their own: they read and write TrackBar's Minimum and
    ''' Maximum, which keep Value inside the range, so lowering MaxValue below the current Value
    ''' moves Value down with it.
    ''' </summary>
    Public Property MinValue As Integer
        Get
            Return Minimum
        End Get
        Set(ByVal value As Integer)
            Minimum = value
        End Set
    End Property

    Public Property MaxValue As Integer
        Get
            Return Maximum
        End Get
        Set(ByVal value As Integer)
            Maximum = value
        End Set
    End Property

    ''' <summary>
    ''' SmallChange and LargeChange, behind these two, throw ArgumentOutOfRangeException for a
    ''' negative value.
    ''' </summary>
    Public Property ChangeSmall As Integer
        Get
            Return SmallChange
        End Get
        Set(ByVal value As Integer)
            SmallChange = value
        End Set
    End Property

    Public Property ChangeLarge As Integer
        Get
            Return LargeChange
        End Get
        Set(ByVal value As Integer)
            LargeChange = value
        End Set
    End Property

    ''' <summary>
    ''' Tick spacing in slider units: with Minimum 0, Maximum 4096 and TickInterval 512, marks fall
    ''' at 0, 512 and so on up to 4096, nine in all.
    ''' </summary>
    Public Property TickInterval As Integer
        Get
            Return TickFrequency
        End Get
        Set(ByVal value As Integer)
            TickFrequency = value
        End Set
    End Property

    ''' <summary>
    ''' From here to the end these are plain auto-properties: the Color ones start as Color.Empty,
    ''' the Font ones as Nothing, the Boolean ones as False, and the numeric, enum and structure
    ''' ones at zero.
    ''' </summary>
    Public Property AButColorA As Color
    Public Property AButColorB As Color
    Public Property AButColorBorder As Color
    Public Property ArrowColorDown As Color
    Public Property ArrowColorHover As Color
    Public Property ArrowColorUp As Color
    Public Property BorderColor As Color
    Public Property BorderShow As Boolean
    Public Property BrushDirection As LinearGradientMode
    Public Property BrushStyle As eBrushStyle
    Public Property ColorDown As Color
    Public Property ColorDownBorder As Color
    Public Property ColorDownHiLt As Color
    Public Property ColorHover As Color
    Public Property ColorHoverBorder As Color
    Public Property ColorHoverHiLt As Color
    Public Property ColorUp As Color
    Public Property ColorUpBorder As Color
    Public Property ColorUpHiLt As Color
    Public Property FloatValue As Boolean
    Public Property FloatValueFont As Font
    Public Property FloatValueFontColor As Color
    Public Property Label As String
    Public Property LabelAlighnment As StringAlignment
    Public Property LabelColor As Color
    Public Property LabelFont As Font
    Public Property LabelPadding As Padding
    Public Property LabelShow As Boolean
    Public Property ShowFocus As Boolean
    Public Property SliderCapEnd As LineCap
    Public Property SliderCapStart As LineCap
    Public Property SliderColorHigh As Color
    Public Property SliderColorLow As Color
    Public Property SliderFocalPt As PointF
    Public Property SliderHighlightPt As PointF
    Public Property SliderShape As eShape
    Public Property SliderSize As Size
    Public Property SliderWidth As Integer
    Public Property TickColor As Color
    Public Property TickType As eTickType
    Public Property TickWidth As Integer
    Public Property UpDownAutoWidth As Boolean
    Public Property UpDownWidth As Integer
    Public Property ValueBox As eValueBox
    Public Property ValueBoxBackColor As Color
    Public Property ValueBoxBorder As Color
    Public Property ValueBoxFont As Font
    Public Property ValueBoxFontColor As Color
    Public Property ValueBoxShape As eShape
    Public Property ValueBoxSize As Size

End Class

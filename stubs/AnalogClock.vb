' Stand-in for the AnalogClock control library: a clock control that draws the members its designer sets.
Namespace Global.AnalogClock

    Public Enum MarkerStyle
        Triangle
        Circle
        Rectangle
    End Enum

    Public Enum PaintObject
        Filled
        Outline
    End Enum

    Public Enum SmoothMode
        [Default]
        AntiAlias
    End Enum

    Public Enum SymbolStyle
        Numeric
        Roman
    End Enum

    Public Enum BorderStyles
        None
        Rings
    End Enum

    Public Enum HandMotion
        Smooth
        Jump
    End Enum

    Public Enum HandStyle
        Line
        DaggerTip
    End Enum

    Public Class PaintAttributes
        Public Sub New(ByVal paintObject As PaintObject, ByVal width As Single)
        End Sub
    End Class

    Public Class Marker
        Public Property Visible As Boolean
        Public Sub New(ByVal name As String, ByVal angle As Single, ByVal color As Color, ByVal style As MarkerStyle, ByVal visible As Boolean, ByVal distance As Single, ByVal width As Single, ByVal height As Single, ByVal relativeSize As Single, ByVal paintAttributes As PaintAttributes, ByVal smoothMode As SmoothMode, ByVal tag As Object)
            Me.Visible = visible
        End Sub
    End Class

    Public Class Symbol
        Public Sub New(ByVal name As String, ByVal angle As Single, ByVal text As String, ByVal font As Font, ByVal color As Color, ByVal offset As Point, ByVal index As Integer, ByVal visible As Boolean, ByVal upright As Boolean, ByVal style As SymbolStyle, ByVal distance As Single, ByVal relativeSize As Single, ByVal hint As System.Drawing.Text.TextRenderingHint, ByVal tag As Object)
        End Sub
    End Class

    Public Class Hand
        Public Property Color As Color
        Public Property Motion As HandMotion
        Public Property PaintAttributes As PaintAttributes
        Public Property RelativeRadius As Single
        Public Property TailRelativeRadius As Single
        Public Property Tag As Object
        Public Property Visible As Boolean = True
        Public Property Width As Single
        Public Property Style As HandStyle
    End Class

    Public Class Clock
        Inherits Control
        Public Property BigMarkers As Marker()
        Public Property SmallMarkers As Marker()
        Public Property Symbols As Symbol()
        Public Property BorderStyle As BorderStyles
        Public ReadOnly Property CenterPoint As New Hand
        Public ReadOnly Property HourHand As New Hand
        Public ReadOnly Property MinuteHand As New Hand
        Public ReadOnly Property SecondHand As New Hand
        Public Property Running As Boolean
        Public Property UpdateFrequency As Integer
        Public Property UtcOffset As TimeSpan

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub
    End Class

End Namespace

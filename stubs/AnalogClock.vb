' Stand-in for the AnalogClock control library: a clock control that draws the members its designer sets.
' Angles are in degrees counter-clockwise from three o'clock (90 is twelve o'clock); distances are
' percent of the radius.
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
        Public ReadOnly Filled As Boolean
        Public ReadOnly Width As Single
        Public Sub New(ByVal paintObject As PaintObject, ByVal width As Single)
            Filled = paintObject = AnalogClock.PaintObject.Filled
            Me.Width = width
        End Sub
    End Class

    Public Class Marker
        Public Property Visible As Boolean
        Friend Angle, Distance, Size As Single
        Friend Color As Color
        Friend Style As MarkerStyle
        Friend Paint As PaintAttributes
        Public Sub New(ByVal name As String, ByVal angle As Single, ByVal color As Color, ByVal style As MarkerStyle, ByVal visible As Boolean, ByVal distance As Single, ByVal width As Single, ByVal height As Single, ByVal relativeSize As Single, ByVal paintAttributes As PaintAttributes, ByVal smoothMode As SmoothMode, ByVal tag As Object)
            Me.Visible = visible
            Me.Angle = angle : Me.Color = color : Me.Style = style : Me.Distance = distance
            Size = width * relativeSize : Paint = paintAttributes
        End Sub
    End Class

    Public Class Symbol
        Friend Angle, Distance As Single
        Friend Text As String
        Friend Font As Font
        Friend Color As Color
        Friend Visible As Boolean
        Public Sub New(ByVal name As String, ByVal angle As Single, ByVal text As String, ByVal font As Font, ByVal color As Color, ByVal offset As Point, ByVal index As Integer, ByVal visible As Boolean, ByVal upright As Boolean, ByVal style As SymbolStyle, ByVal distance As Single, ByVal relativeSize As Single, ByVal hint As System.Drawing.Text.TextRenderingHint, ByVal tag As Object)
            Me.Angle = angle : Me.Text = text : Me.Font = font : Me.Color = color : Me.Visible = visible
            Me.Distance = distance * relativeSize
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
        Public Property BigMarkers As Marker() = {}
        Public Property SmallMarkers As Marker() = {}
        Public Property Symbols As Symbol() = {}
        Public Property BorderStyle As BorderStyles
        Public ReadOnly Property CenterPoint As New Hand
        Public ReadOnly Property HourHand As New Hand
        Public ReadOnly Property MinuteHand As New Hand
        Public ReadOnly Property SecondHand As New Hand
        Public Property UpdateFrequency As Integer = 10

        Private WithEvents ticker As New System.Windows.Forms.Timer With {.Interval = 100}
        Private shownUtc As Date = Date.UtcNow
        Private offset As TimeSpan
        Private isRunning As Boolean

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        ''' <summary>While running the hands follow the UTC time plus UtcOffset; stopped, they stay.</summary>
        Public Property Running As Boolean
            Get
                Return isRunning
            End Get
            Set(ByVal value As Boolean)
                shownUtc = Date.UtcNow
                isRunning = value
                Invalidate()
            End Set
        End Property

        Public Property UtcOffset As TimeSpan
            Get
                Return offset
            End Get
            Set(ByVal value As TimeSpan)
                offset = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The time the hands show.</summary>
        Public ReadOnly Property Time As Date
            Get
                Return If(isRunning, Date.UtcNow, shownUtc) + offset
            End Get
        End Property

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            If UpdateFrequency > 0 Then ticker.Interval = Math.Max(10, 1000 \ UpdateFrequency)
            ticker.Start()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then ticker.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Private Sub ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
            Invalidate()
        End Sub

        Private Function At(ByVal c As PointF, ByVal r As Single, ByVal angle As Double) As PointF
            Dim a = angle * Math.PI / 180
            Return New PointF(CSng(c.X + r * Math.Cos(a)), CSng(c.Y - r * Math.Sin(a)))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g = e.Graphics
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            Dim radius = Math.Min(ClientSize.Width, ClientSize.Height) / 2.0F - 2
            If radius <= 0 Then Return
            Dim c As New PointF(ClientSize.Width / 2.0F, ClientSize.Height / 2.0F)
            g.FillEllipse(Brushes.WhiteSmoke, c.X - radius, c.Y - radius, radius * 2, radius * 2)
            If BorderStyle = BorderStyles.Rings Then
                g.DrawEllipse(Pens.DimGray, c.X - radius, c.Y - radius, radius * 2, radius * 2)
                g.DrawEllipse(Pens.Silver, c.X - radius + 3, c.Y - radius + 3, radius * 2 - 6, radius * 2 - 6)
            End If
            For Each m In BigMarkers.Concat(SmallMarkers).Where(Function(x) x.Visible)
                Dim p = At(c, radius * m.Distance / 100, m.Angle)
                Dim h = Math.Max(m.Size, 2) / 2
                Using b As New SolidBrush(m.Color), pen As New Pen(m.Color)
                    Select Case m.Style
                        Case MarkerStyle.Circle
                            g.FillEllipse(b, p.X - h, p.Y - h, h * 2, h * 2)
                        Case MarkerStyle.Rectangle
                            g.FillRectangle(b, p.X - h, p.Y - h, h * 2, h * 2)
                        Case Else
                            Dim tri = {At(c, radius * m.Distance / 100 - h * 2, m.Angle), At(p, h, m.Angle + 90), At(p, h, m.Angle - 90)}
                            If m.Paint Is Nothing OrElse m.Paint.Filled Then g.FillPolygon(b, tri) Else g.DrawPolygon(pen, tri)
                    End Select
                End Using
            Next
            For Each s In Symbols.Where(Function(x) x.Visible)
                Dim p = At(c, radius * s.Distance / 100, s.Angle)
                Dim size = g.MeasureString(s.Text, s.Font)
                Using b As New SolidBrush(s.Color)
                    g.DrawString(s.Text, s.Font, b, p.X - size.Width / 2, p.Y - size.Height / 2)
                End Using
            Next
            Dim t = Time
            Dim secs = t.Second + If(SecondHand.Motion = HandMotion.Smooth, t.Millisecond / 1000.0, 0)
            Dim mins = t.Minute + secs / 60
            DrawHand(g, c, radius, HourHand, 90 - 30 * ((t.Hour Mod 12) + mins / 60))
            DrawHand(g, c, radius, MinuteHand, 90 - 6 * mins)
            DrawHand(g, c, radius, SecondHand, 90 - 6 * secs)
            If CenterPoint.Visible Then
                Dim r = Math.Max(radius * CenterPoint.RelativeRadius, 2)
                Using b As New SolidBrush(If(CenterPoint.Color.IsEmpty, Color.Black, CenterPoint.Color))
                    g.FillEllipse(b, c.X - r, c.Y - r, r * 2, r * 2)
                End Using
            End If
        End Sub

        Private Sub DrawHand(ByVal g As Graphics, ByVal c As PointF, ByVal radius As Single, ByVal hand As Hand, ByVal angle As Double)
            If Not hand.Visible Then Return
            Dim tip = At(c, radius * hand.RelativeRadius, angle)
            Dim tail = At(c, radius * hand.TailRelativeRadius, angle + 180)
            Dim colour = If(hand.Color.IsEmpty, Color.Black, hand.Color)
            If hand.Style = HandStyle.DaggerTip Then
                Using b As New SolidBrush(colour)
                    g.FillPolygon(b, {tip, At(c, hand.Width / 2, angle + 90), tail, At(c, hand.Width / 2, angle - 90)})
                End Using
            Else
                Using p As New Pen(colour, Math.Max(hand.Width, 1))
                    g.DrawLine(p, tail, tip)
                End Using
            End If
        End Sub
    End Class

End Namespace

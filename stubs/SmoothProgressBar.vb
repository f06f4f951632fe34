' Stand-in for the SPB.SmoothProgressBar control: a bar that draws Value of Maximum in the colours set.
' ExtremBarColor shades along the whole length from colour 2 at the bar's base to colour 1 at its
' far end; Style2 shades the filled part alone in its gradient mode. Unset back colours paint nothing.
Namespace Global.SPB

    Public Class SmoothProgressBar
        Inherits Control

        Public Enum ColorStyle
            ExtremBarColor
            Style2
        End Enum

        Public Enum Orient
            Horizontal
            Vertical
        End Enum

        Private min As Integer = 0, max As Integer = 100, current As Integer

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Minimum As Integer
            Get
                Return min
            End Get
            Set(ByVal value As Integer)
                min = value
                Invalidate()
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return max
            End Get
            Set(ByVal value As Integer)
                max = value
                Invalidate()
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return current
            End Get
            Set(ByVal value As Integer)
                current = value
                Invalidate()
            End Set
        End Property

        Public Property BackColor1 As Color
        Public Property BackColor2 As Color
        Public Property BackColorStyle As ColorStyle
        Public Property BackGradientMode As System.Drawing.Drawing2D.LinearGradientMode
        Public Property BarColor1 As Color = SystemColors.Highlight
        Public Property BarColor2 As Color = SystemColors.Highlight
        Public Property BarColorStyle As ColorStyle
        Public Property BarGradientMode As System.Drawing.Drawing2D.LinearGradientMode
        Public Property Orientation As Orient

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim whole = ClientRectangle
            If whole.Width <= 0 OrElse whole.Height <= 0 Then Return
            Fill(e.Graphics, whole, whole, BackColor1, BackColor2, BackColorStyle, BackGradientMode)
            Dim part = If(max > min, Math.Min(Math.Max(CDbl(current - min) / (max - min), 0), 1), 0)
            Dim bar = whole
            If Orientation = Orient.Vertical Then
                bar.Height = CInt(whole.Height * part)
                bar.Y = whole.Bottom - bar.Height
            Else
                bar.Width = CInt(whole.Width * part)
            End If
            If bar.Width > 0 AndAlso bar.Height > 0 Then Fill(e.Graphics, whole, bar, BarColor1, BarColor2, BarColorStyle, BarGradientMode)
        End Sub

        Private Sub Fill(ByVal g As Graphics, ByVal whole As Rectangle, ByVal area As Rectangle, ByVal c1 As Color, ByVal c2 As Color, ByVal style As ColorStyle, ByVal mode As System.Drawing.Drawing2D.LinearGradientMode)
            If c1.IsEmpty AndAlso c2.IsEmpty Then Return
            Dim span = area
            If style = ColorStyle.ExtremBarColor Then
                span = whole
                mode = If(Orientation = Orient.Vertical, System.Drawing.Drawing2D.LinearGradientMode.Vertical, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
                If Orientation = Orient.Horizontal Then
                    Dim t = c1
                    c1 = c2
                    c2 = t
                End If
            End If
            Using b As New System.Drawing.Drawing2D.LinearGradientBrush(span, c1, c2, mode)
                g.FillRectangle(b, area)
            End Using
        End Sub
    End Class

End Namespace

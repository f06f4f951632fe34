' Stand-in for the SPB.SmoothProgressBar control: a bar that draws Value of Maximum in the colours set.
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

        Public Property Minimum As Integer = 0
        Public Property Maximum As Integer = 100
        Public Property Value As Integer
        Public Property BackColor1 As Color
        Public Property BackColor2 As Color
        Public Property BackColorStyle As ColorStyle
        Public Property BackGradientMode As System.Drawing.Drawing2D.LinearGradientMode
        Public Property BarColor1 As Color
        Public Property BarColor2 As Color
        Public Property BarColorStyle As ColorStyle
        Public Property BarGradientMode As System.Drawing.Drawing2D.LinearGradientMode
        Public Property Orientation As Orient
    End Class

End Namespace

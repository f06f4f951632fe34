Namespace slidePuzzle

    ''' <summary>
    ''' One square of the slide puzzle: shows its part of the picture and knows its place in the
    ''' solved grid (tIndex, row-major).
    ''' </summary>
    Public Class ctlTile
        Inherits PictureBox

        Public tIndex As Integer

        Public Sub New(ByVal tWidth As Integer, ByVal tHeight As Integer, ByVal index As Integer)
            Me.Size = New Size(tWidth, tHeight)
            tIndex = index
        End Sub
    End Class

End Namespace

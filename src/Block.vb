''' <summary>
''' Holds a mutable row and column pair as a value type, copied on assignment.
''' </summary>
Friend Structure Block
    Public Row, Col As Integer
    Public Sub New(ByVal rowValue As Integer, ByVal colValue As Integer)
        Me.Row = rowValue
        Me.Col = colValue
    End Sub
End Structure

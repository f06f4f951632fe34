''' <summary>
''' Results dialog: lists the ranking lines that the end of the quiz writes into winnertextarray.
''' </summary>
Public Class winners
    Inherits System.Windows.Forms.Form
End Class

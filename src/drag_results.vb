''' <summary>
''' Declares a public class with no members, so instances carry neither state nor behaviour.
''' </summary>
Public Class drag_results

End Class

' Stand-in for the COM class Scripting.FileSystemObject (Windows Script Runtime): GetFile(path).Size,
' the one use the program makes of it. CreateObject finds the class by its ProgId.
Namespace Global.Scripting

    <System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        Public Function GetFile(ByVal path As String) As File
            Return New File With {.Size = New System.IO.FileInfo(path).Length}
        End Function
    End Class

    Public Class File
        Public Property Size As Long
    End Class

End Namespace

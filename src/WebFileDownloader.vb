''' <summary>
''' Downloads one file from the sets server, reporting its size and progress through events.
''' </summary>
Public Class WebFileDownloader
    Public Event AmountDownloadedChanged(ByVal iNewProgress As Long)
    Public Event FileDownloadSizeObtained(ByVal iFileSize As Long)
    Public Event FileDownloadComplete()
    Public Event FileDownloadFailed(ByVal ex As Exception)

    ''' <summary>
    ''' Holds the last path segment of the URL of the latest download. It is set before any transfer
    ''' starts, so it names the file even when that download fails.
    ''' </summary>
    Private mCurrentFile As String = String.Empty
    Public ReadOnly Property CurrentFile() As String
        Get
            Return mCurrentFile
        End Get
    End Property
    Public Function DownloadFile(ByVal URL As String, ByVal Location As String) _
        As Boolean
        ' Blocks until the whole file is written to Location and raises no size or progress
        ' events. Any exception ends in FileDownloadFailed and a result of False.
        Try
            mCurrentFile = GetFileName(URL)
            'Create a new WebClient instance.
            Dim myWebClient As New System.Net.WebClient()
            myWebClient.DownloadFile(URL, Location)

            RaiseEvent FileDownloadComplete()

            Return True
        Catch ex As Exception
            RaiseEvent FileDownloadFailed(ex)
            Return False
        End Try
    End Function
    Private Function GetFileName(ByVal URL As String) As String
        Try
            Return URL.Substring(URL.LastIndexOf("/") + 1)
        Catch ex As Exception
            Return URL
        End Try
    End Function
    Public Function DownloadFileWithProgress(ByVal URL As String, _
                                               ByVal Location As String) As Boolean
        Dim fs As IO.FileStream
        Try
            mCurrentFile = GetFileName(URL)
            ' An upper bound of 256 gives 257 bytes, while each Read asks for 256 at most.
            Dim bBuffer As Byte() = New Byte(256) {}
            Dim iBytesRead As Integer
            Dim iTotalBytesRead As Integer
            fs = New IO.FileStream(Location, IO.FileMode.Create, _
                                   IO.FileAccess.Write)
            Dim wRemote As Net.WebRequest
            Dim bRemote As Net.WebResponse
            Dim sRemote As IO.Stream

            wRemote = Net.WebRequest.Create(URL)
            bRemote = wRemote.GetResponse()

            RaiseEvent FileDownloadSizeObtained(bRemote.ContentLength)

            sRemote = bRemote.GetResponseStream()

            ' The last pass reads 0 bytes and writes nothing, but it still raises one more
            ' progress event with the final total before the loop ends.
            Do
                iBytesRead = sRemote.Read(bBuffer, 0, 256)
                fs.Write(bBuffer, 0, iBytesRead)
                iTotalBytesRead += iBytesRead

                ' Caps the reported amount at the announced size: with a ContentLength of 1000 and
                ' 1024 bytes read, listeners get 1000.
                If bRemote.ContentLength < iTotalBytesRead Then
                    RaiseEvent AmountDownloadedChanged(bRemote.ContentLength)
                Else
                    RaiseEvent AmountDownloadedChanged(iTotalBytesRead)
                End If
            Loop Until iBytesRead = 0

            sRemote.Close()

            fs.Close()

            RaiseEvent FileDownloadComplete()

            Return True

        Catch ex As Exception
            ' fs is still Nothing when the failure came before the file was created. A file that
            ' was already created is closed but left at Location with whatever was written.
            If Not fs Is Nothing Then
                fs.Close()
                fs = Nothing
            End If

            RaiseEvent FileDownloadFailed(ex)

            Return False
        End Try
    End Function
    Public Shared Function FormatFileSize(ByVal Size As Long) As String
        Try
            Dim KB As Integer = 1024
            Dim MB As Integer = KB * KB

            If Size < KB Then
                Return Size.ToString("D") & " bytes"
            Else
                Dim SizeKB As Double = Size / KB
                ' KB is used up to 1000 KB and MB after that, so 1,024,000 bytes already show as
                ' "0.98MB". "N" gives two decimals with the culture's separators, so 1536 gives
                ' "1.50KB".
                If SizeKB < 1000 Then
                    Return (Size / KB).ToString("N") & "KB"
                ElseIf SizeKB < 1000000 Then
                    Return (Size / MB).ToString("N") & "MB"
                ElseIf SizeKB < 10000000 Then
                    Return (Size / MB / KB).ToString("N") & "GB"
                End If
            End If
        Catch ex As Exception
            Return Size.ToString()
        End Try
    End Function
End Class

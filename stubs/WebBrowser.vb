''' <summary>
''' Stands in for System.Windows.Forms.WebBrowser, whose Mono version never leaves Uninitialized:
''' setting Url fetches the page, then ReadyState reports Complete. Only what websets calls.
''' </summary>
Namespace Global.System.Windows.Forms
    Public Class WebBrowser
        Implements IDisposable

        Private mUrl As Uri
        Public ReadOnly Property ReadyState As WebBrowserReadyState = WebBrowserReadyState.Uninitialized

        Public Property Url As Uri
            Get
                Return mUrl
            End Get
            Set(ByVal value As Uri)
                mUrl = value
                _ReadyState = WebBrowserReadyState.Loading
                Using client As New System.Net.WebClient
                    client.DownloadString(value)
                End Using
                _ReadyState = WebBrowserReadyState.Complete
            End Set
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

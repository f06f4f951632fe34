Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The web sets window against the local sets server (stubs/setsserver.sh) on a free loopback port.
''' </summary>
Public Class WebSetsTests
    Implements IDisposable

    Private ReadOnly Served As String = Path.GetFullPath(Path.Combine(Sets.Folder, "../../../../stubs/sets"))
    Private server As Process

    ''' <summary>Starts the server on folder and points the setsserver setting at it.</summary>
    Private Sub Serve(ByVal folder As String)
        ' Binding to port 0 makes the operating system pick a free loopback port, which is read
        ' back and released so the server script can bind it.
        Dim free As New TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port = CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        ' The script path and folder are wrapped in quotes so that paths containing spaces each
        ' stay a single argument to sh.
        server = Process.Start(New ProcessStartInfo("sh", String.Format("""{0}/../setsserver.sh"" {1} ""{2}""", Served, port, folder)) With {.UseShellExecute = False})
        ' The setting ends in a slash, so the window can append file names straight onto this base
        ' address.
        Global.Quiz.My.MySettings.Default("setsserver") = "http://127.0.0.1:" & port & "/"
        ' Connection attempts are polled up to 100 times, 100 ms apart (about ten seconds). The
        ' loop exits on the first accepted connection; if none is accepted, it ends without error.
        For i = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", port)
                    Exit For
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>Opens the start screen afresh, then the web sets window as its Get More Sets does, and lets it load.</summary>
    Private Function Open() As websets
        ' Closing the default instance means the next access through My.Forms builds a new Start
        ' form, so each test begins with a freshly loaded start screen.
        Global.Quiz.My.MyProject.Forms.Start.Close()
        Global.Quiz.My.MyProject.Forms.Start.Show()
        Dim w = Global.Quiz.My.MyProject.Forms.websets
        w.Show()
        ' The 1.5 second pump gives the window time to fetch the server list before the tests read
        ' its list boxes.
        Ui.Pump(1500)
        Return w
    End Function

    ''' <summary>
    ''' Copies the items into an array so Assert.Equal can compare them element by element with an
    ''' Object() literal.
    ''' </summary>
    Private Shared Function Items(ByVal l As ListBox) As Object()
        Return l.Items.Cast(Of Object).ToArray()
    End Function

    ''' <summary>
    ''' Runs after each test. It closes the window on the UI thread, then stops the server unless
    ''' the test already did so.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub() Global.Quiz.My.MyProject.Forms.websets.Close())
        If server IsNot Nothing Then server.Kill() : server.WaitForExit()
    End Sub

    <Fact>
    Public Sub ListsServerAndInstalledSetsHidesInstalledAndRefreshes()
        Sets.Clear()
        Sets.Make("Geography", ".qz", Sets.Q("Question", "Where?", "A", "B", "C", "1"))
        Serve(Served)
        Ui.Run(Sub()
                   Dim w = Open()
                   ' Geography is both installed and served, while Science is only served.
                   ' Checking CheckBox1 hides installed names, and Button3 refills a cleared list.
                   Assert.Equal(New Object() {"Geography", "Science"}, Items(w.ListBox1))
                   Assert.Equal(New Object() {"Geography"}, Items(w.ListBox2))
                   Assert.Equal("Available sets updated.", w.Label2.Text)
                   w.CheckBox1.Checked = True
                   Assert.Equal(New Object() {"Science"}, Items(w.ListBox1))
                   w.CheckBox1.Checked = False
                   Assert.Equal(New Object() {"Geography", "Science"}, Items(w.ListBox1))
                   w.ListBox1.Items.Clear()
                   w.Button3.PerformClick()
                   Assert.Equal(New Object() {"Geography", "Science"}, Items(w.ListBox1))
               End Sub)
    End Sub

    <Fact>
    Public Sub ListIsReadAsNamesSeparatedByCommaAndSpace()
        Dim folder = Path.Combine(Path.GetTempPath(), "websets-list")
        Directory.CreateDirectory(folder)
        ' The trailing line feed must not stick to "Zoo". The expected order is alphabetical, even
        ' though the file lists the names in another order.
        File.WriteAllText(Path.Combine(folder, "websets.txt"), "Film and TV, Art, Zoo" & vbLf)
        Serve(folder)
        Ui.Run(Sub() Assert.Equal(New Object() {"Art", "Film and TV", "Zoo"}, Items(Open().ListBox1)))
    End Sub

    <Fact>
    Public Sub DownloadsSelectedSetsBesideTheProgram()
        Sets.Clear()
        Serve(Served)
        Ui.Run(Sub()
                   Dim w = Open()
                   ' Clicking with nothing selected should only show the warning box, which Ui
                   ' answers with OK.
                   w.Button1.PerformClick()
                   Assert.Contains("No sets selected from available sets list.", Ui.Messages)
                   w.ListBox1.SetSelected(0, True)
                   w.ListBox1.SetSelected(1, True)
                   w.Button1.PerformClick()
                   For Each name In {"Geography", "Science"}
                       Assert.Equal(File.ReadAllBytes(Path.Combine(Served, name & ".qz")), File.ReadAllBytes(Path.Combine(Sets.Folder, name & ".qz")))
                   Next
                   Assert.Equal(New Object() {"Geography", "Science"}, Items(w.ListBox2))
                   Assert.Equal(New Object() {"Geography", "Science"}, Items(Global.Quiz.My.MyProject.Forms.Start.ListBox2))
                   Assert.Equal("Set Download Complete", w.Label2.Text)
                   ' Science, at index 1, is downloaded last, so the progress bar's maximum is
                   ' left at that file's byte length.
                   Assert.Equal(CInt(New FileInfo(Path.Combine(Served, "Science.qz")).Length), w.ProgBar.Maximum)
                   ' Back on the start screen the new sets show their properties when hovered.
                   w.Close()
                   Dim f = Global.Quiz.My.MyProject.Forms.Start
                   ' Whatever modal form Button8 opens is closed as soon as it appears.
                   Ui.Dialogs.Enqueue(Sub(d) d.Close())
                   f.Button8.PerformClick()
                   Dim r = f.ListBox2.GetItemRectangle(1)
                   ' The mouse is placed 2 pixels inside the second item's rectangle so the hover
                   ' lands on Science.
                   Ui.Raise(f.ListBox2, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, r.X + 2, r.Y + 2, 0))
                   Assert.StartsWith("Author: ", f.ToolTip1.GetToolTip(f.ListBox2))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeletesAnInstalledSetAfterAsking()
        Sets.Clear()
        Dim file = Sets.Make("History", ".qz", Sets.Q("Question", "Who?", "A", "B", "C", "1"))
        Serve(Served)
        Ui.Run(Sub()
                   Dim w = Open()
                   Dim start = Global.Quiz.My.MyProject.Forms.Start
                   w.ListBox2.SetSelected(0, True)
                   ' The first answer, No, must leave the file in place; the second, Yes, deletes
                   ' it. The same question is recorded for both clicks.
                   Ui.Answers.Enqueue(DialogResult.No)
                   w.Button2.PerformClick()
                   Assert.True(IO.File.Exists(file))
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   w.Button2.PerformClick()
                   Assert.Equal(2, Ui.Messages.Where(Function(m) m = "Delete History from computer permanatley?").Count())
                   Assert.False(IO.File.Exists(file))
                   Assert.Empty(w.ListBox2.Items)
                   Assert.Empty(start.ListBox2.Items)
               End Sub)
    End Sub

    <Fact>
    Public Sub WithTheServerStoppedSaysSoAndListsInstalledSets()
        Sets.Clear()
        Sets.Make("History", ".qz", Sets.Q("Question", "Who?", "A", "B", "C", "1"))
        Serve(Served)
        ' Stopping the server before the window opens tests the offline path. Clearing the field
        ' keeps Dispose from killing the process a second time.
        server.Kill()
        server.WaitForExit()
        server = Nothing
        Ui.Run(Sub()
                   Dim w = Open()
                   Assert.Equal("Calnorex-Ware site not available", w.Label2.Text)
                   Assert.Empty(w.ListBox1.Items)
                   Assert.Equal(New Object() {"History"}, Items(w.ListBox2))
               End Sub)
    End Sub

End Class

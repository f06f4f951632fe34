Imports System.IO
Imports System.ComponentModel
Imports System.Net

Public Class websets

    ''' <summary>
    ''' Holds the current downloader. A new one is made for each selected set, and WithEvents routes
    ''' its size, progress, completion and failure events to the handlers further down.
    ''' </summary>
    Private WithEvents _Downloader As WebFileDownloader
    ''' <summary>
    ''' Button1_Click resets this to False before each set. The failure handler or the folder check
    ''' sets it True, and it is read afterwards to decide whether the set is added to the lists.
    ''' </summary>
    Public downloadfailed As Boolean
    Private Sub websets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Download and refresh stay disabled until loadwebsets has fetched the online list, which
        ' runs from the Shown event rather than here.
        Button1.Enabled = False
        Button3.Enabled = False
        Label2.Text = ""

        'get question sets
        Call loadlocalsets()
    End Sub
    ''' <summary>
    ''' Fills ListBox2 with the base names of the .qz files directly in the application folder, so
    ''' "maths.qz" appears as "maths". Subfolders are not searched.
    ''' </summary>
    Private Sub loadlocalsets()
        ListBox2.Items.Clear()
        For Each foundfile As String In My.Computer.FileSystem.GetFiles( _
            My.Application.Info.DirectoryPath & "\", FileIO.SearchOption.SearchTopLevelOnly, "*.qz")

            ListBox2.Items.Add(Path.GetFileNameWithoutExtension(foundfile))
        Next foundfile
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'download set
        If ListBox1.SelectedItems.Count = 0 Then
            MsgBox("No sets selected from available sets list.", vbInformation, "No sets selected...")
            Exit Sub
        Else
            ' The selection is copied into an array because, when CheckBox1 is checked, items are
            ' removed from ListBox1 inside the loop below, which changes SelectedItems.
            Dim tmpSelected(ListBox1.SelectedItems.Count - 1) As Object
            ListBox1.SelectedItems.CopyTo(tmpSelected, 0)
            Dim ss As Integer = 0

            Label2.Text = "Checking connection..."
            ' DoEvents lets the label repaint before the blocking network checks.
            Application.DoEvents()
            If My.Computer.Network.IsAvailable = True Then

                ' Pings only the host part of the configured server address, waiting up to 5000
                ' ms. A failed ping skips every selected download.
                If My.Computer.Network.Ping(New Uri(My.Settings.setsserver).Host, 5000) = True Then
                    Label2.Text = "Connected"
                    Application.DoEvents()
                    Dim alreadydownloaded As Boolean = False

                    ' The upper bound is evaluated once when the loop starts, so later removals
                    ' from ListBox1 do not shorten it. The names themselves are read from
                    ' tmpSelected.
                    For ss = 0 To ListBox1.SelectedItems.Count - 1
                        downloadfailed = False

                        Try
                            Using wb As New WebBrowser()

                                ' Loads the set's .html page in a hidden browser and pumps
                                ' messages until it reports Complete. Any exception is swallowed,
                                ' so the .qz download still proceeds.
                                wb.Url = New Uri(My.Settings.setsserver & tmpSelected(ss) & ".html")
                                While wb.ReadyState <> WebBrowserReadyState.Complete
                                    System.Windows.Forms.Application.DoEvents()
                                End While

                            End Using
                        Catch

                        End Try

                        Try
                            ' The target is the application folder plus the set name and ".qz".
                            ' For example, item "history" gives "<appdir>\history.qz".
                            Dim localFile As String = My.Application.Info.DirectoryPath & "\" & tmpSelected(ss) & ".qz"
                            ' A name such as "..\x" or "sub\x" resolves outside the folder or into
                            ' a subfolder. Such a name is marked failed and skipped.
                            If Not IsInsideAppFolder(localFile) Then
                                downloadfailed = True
                                GoTo nextone
                            End If
                            _Downloader = New WebFileDownloader
                            ' Failures raised through the FileDownloadFailed event set
                            ' downloadfailed rather than throwing. An exception thrown here is
                            ' shown to the user and the set is skipped.
                            _Downloader.DownloadFileWithProgress(My.Settings.setsserver & tmpSelected(ss) & ".qz", _
                                                                localFile)
                        Catch ex As Exception
                            downloadfailed = True
                            MessageBox.Show("Error: " & ex.Message)
                            GoTo nextone
                        End Try


                        If downloadfailed = False Then
                            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\" & tmpSelected(ss) & ".qz") = True Then
                                'check set not already in websets list
                                alreadydownloaded = False
                                ' Compares the name against each installed name. A match keeps
                                ' ListBox2 and the Start form free of duplicates when an existing
                                ' set is downloaded again.
                                For ii = 0 To ListBox2.Items.Count - 1
                                    If ListBox2.Items.Item(ii) = tmpSelected(ss).ToString Then
                                        alreadydownloaded = True
                                    End If
                                Next
                                If alreadydownloaded = False Then

                                    ListBox2.Items.Add(tmpSelected(ss).ToString)

                                    ' Removes the Start form's placeholder text before the first
                                    ' real set is added there.
                                    Start.ListBox2.Items.Remove("No sets installed.")
                                    Start.ListBox2.Items.Add(tmpSelected(ss).ToString)
                                    ' With CheckBox1 checked, the available list hides installed
                                    ' sets, so the new set leaves ListBox1.
                                    If CheckBox1.Checked = True Then
                                        ListBox1.Items.Remove(tmpSelected(ss).ToString)
                                    End If

                                End If
                            End If
                        End If
' GoTo target that moves a failed set on to the next selection.
nextone:
                    Next
                Else
                    Label2.Text = "Calnorex-Ware site not available"
                End If
            Else
                Label2.Text = "No Internet network"

            End If
        End If
    End Sub
    ''' <summary>
    ''' Fetches websets.txt from the configured server and fills ListBox1 with the names it lists.
    ''' Every failure path clears the list, enables refresh and disables download.
    ''' </summary>
    Private Sub loadwebsets()

        Label2.Text = "Checking connection..."
        Application.DoEvents()
        Try
            If My.Computer.Network.IsAvailable = True Then
                If My.Computer.Network.Ping(New Uri(My.Settings.setsserver).Host, 3500) = True Then
                    Label2.Text = "Getting list of sets..."
                    Application.DoEvents()
                    'get list of question sets
                    Dim request As Net.HttpWebRequest
                    ' Both the request timeout and the read/write timeout are 5000 ms. Any
                    ' exception from GetResponse takes the reset path in the Catch.
                    request = HttpWebRequest.Create(My.Settings.setsserver & "websets.txt")
                    request.Timeout = 5000
                    request.ReadWriteTimeout = 5000
                    Dim response As Net.HttpWebResponse = Nothing
                    Try
                        response = request.GetResponse()
                    Catch
                        Label2.Text = "Calnorex-Ware site not available"
                        Application.DoEvents()
                        request.Abort()
                        'reset
                        ListBox1.Items.Clear()
                        Button3.Enabled = True
                        Button1.Enabled = False
                        Exit Sub
                    End Try

                    Dim commapos As Integer
                    Dim chopper As String
                    ListBox1.Items.Clear()
                    Dim reader As New StreamReader(response.GetResponseStream, System.Text.Encoding.UTF8, False)

                    chopper = Trim(reader.ReadToEnd)
                    ' Each pass takes the text before the first comma, then Mid at commapos + 2
                    ' skips the comma and the one character after it. Names are therefore expected
                    ' to be separated by a comma and a space. For "a, b, c", commapos is 2, "a" is
                    ' added, and "b, c" remains. The last name has no comma and ends the loop.
                    While Len(chopper) <> 0
                        commapos = InStr(1, chopper.Trim, ",")
                        If commapos = 0 Then
                            ListBox1.Items.Add(Replace(chopper.Trim, ",", ""))
                            chopper = ""
                        Else
                            ListBox1.Items.Add(Strings.Left(Replace(chopper.Trim, ",", ""), commapos - 1))
                            chopper = Mid(chopper.Trim, commapos + 2)
                        End If
                    End While

                    ' The reader, response and request are closed only after the whole list has
                    ' been parsed.
                    reader.DiscardBufferedData()
                    reader.Close()
                    response.Close()
                    request.Abort()

                Else
                    Label2.Text = "Calnorex-Ware site not available"
                    ListBox1.Items.Clear()
                    Button3.Enabled = True
                    Button1.Enabled = False
                    Exit Sub
                End If

            Else
                Label2.Text = "No Internet network"
                ListBox1.Items.Clear()
                Button3.Enabled = True
                Button1.Enabled = False
                Exit Sub
            End If
            ' With CheckBox1 checked, installed sets are dropped from the available list. Walking
            ' backwards keeps the remaining indices valid while removing.
            If ListBox1.Items.Count > 0 Then
                If CheckBox1.Checked = True Then
                    For i = ListBox1.Items.Count - 1 To 0 Step -1
                        If ListBox2.Items.Contains(ListBox1.Items(i)) Then
                            ListBox1.Items.Remove(ListBox1.Items(i))
                        End If
                    Next
                End If
            End If

            Label2.Text = "Available sets updated."
            Button1.Enabled = True
            Button3.Enabled = True
        Catch ex As Exception
            Label2.Text = "No Internet network"
            ListBox1.Items.Clear()
            Button3.Enabled = True
            Button1.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Resolves both paths with GetFullPath and requires the file to start with the application
    ''' folder plus a trailing separator, ignoring case. No further separator may follow, so only
    ''' files directly in that folder pass. For example, "&lt;appdir&gt;\sub\x.qz" fails because a
    ''' separator follows the base.
    ''' </summary>
    Private Function IsInsideAppFolder(ByVal filePath As String) As Boolean
        Dim baseDir As String = Path.GetFullPath(My.Application.Info.DirectoryPath)
        If Not baseDir.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            baseDir &= Path.DirectorySeparatorChar
        End If
        Dim fullPath As String = Path.GetFullPath(filePath)
        Return fullPath.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase) AndAlso _
            fullPath.IndexOf(Path.DirectorySeparatorChar, baseDir.Length) = -1
    End Function

    ''' <summary>
    ''' Returns the text after the final "/" prefixed with a backslash, so ".../sets/a.qz" gives
    ''' "\a.qz". A URL without any slash gives an empty string.
    ''' </summary>
    Private Function GetFileNameFromURL(ByVal URL As String) As String
        If URL.IndexOf("/"c) = -1 Then
            Return String.Empty
        Else
            Return "\" & URL.Substring(URL.LastIndexOf("/"c) + 1)
        End If
    End Function
    Private Sub _Downloader_FileDownloadSizeObtained(ByVal iFileSize As Long) _
        Handles _Downloader.FileDownloadSizeObtained
        ProgBar.Value = 0
        ' The bar's maximum becomes the reported byte count. Convert.ToInt32 throws for sizes
        ' above Int32.MaxValue.
        ProgBar.Maximum = Convert.ToInt32(iFileSize)
    End Sub
    Private Sub _Downloader_FileDownloadComplete() _
        Handles _Downloader.FileDownloadComplete
        ProgBar.Value = ProgBar.Minimum
        Label2.Text = "Set Download Complete"
    End Sub
    Private Sub _Downloader_FileDownloadFailed(ByVal ex As System.Exception) _
        Handles _Downloader.FileDownloadFailed
        MsgBox("An error has occured during download: " & vbCrLf & ex.Message, vbInformation, "Download Error...")
        ' Sets the flag that Button1_Click reads after DownloadFileWithProgress returns.
        downloadfailed = True
    End Sub
    Private Sub _Downloader_AmountDownloadedChanged(ByVal iNewProgress As Long) _
        Handles _Downloader.AmountDownloadedChanged
        ' The progress value must stay within the Maximum set by the size event. DoEvents keeps
        ' the form responsive during the download.
        ProgBar.Value = Convert.ToInt32(iNewProgress)
        Label2.Text = WebFileDownloader.FormatFileSize(iNewProgress) & _
                " of " & WebFileDownloader.FormatFileSize(ProgBar.Maximum) & " downloaded"
        Application.DoEvents()
    End Sub


    Private Sub websets_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' Loading from Shown lets the form appear before the blocking network calls run.
        Call loadwebsets()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'delete set
        If ListBox2.SelectedItems.Count = 0 Then
            MsgBox("No installed sets selected for deletion.", vbInformation, "Delete Error...")
            Exit Sub
        Else
            ' Uses SelectedItem, so only one selected set is checked, confirmed and deleted per
            ' click.
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\" & ListBox2.SelectedItem & ".qz") = True Then
                Dim resy As DialogResult
                resy = MessageBox.Show("Delete " & ListBox2.SelectedItem & " from computer permanatley?", "Confirm Delete...", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If resy = DialogResult.No Then
                    Exit Sub
                End If
                Try
                    Dim filey As New FileInfo(My.Application.Info.DirectoryPath & "\" & ListBox2.SelectedItem & ".qz")
                    filey.Delete()
                Catch ex As Exception
                    MsgBox("An error has occured deleting the set: " & vbCrLf & ex.Message, vbInformation, "Delete Error...")
                    Exit Sub
                End Try

                ' The set is removed from the Start form's list as well, keeping both lists
                ' matching the files on disk.
                Start.ListBox2.Items.Remove(ListBox2.SelectedItem)
                ListBox2.Items.Remove(ListBox2.SelectedItem)

            End If
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'refresh websets
        Call loadwebsets()

    End Sub


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' When checked, installed sets are hidden from the current list at once. When unchecked,
        ' the hidden names were discarded, so a placeholder is shown and the full list is fetched
        ' again.
        If CheckBox1.Checked = True Then
            For i = ListBox1.Items.Count - 1 To 0 Step -1
                If ListBox2.Items.Contains(ListBox1.Items(i)) Then
                    ListBox1.Items.Remove(ListBox1.Items(i))
                End If
            Next

        Else
            ListBox1.Items.Clear()
            ListBox1.Items.Add("fetching internet sets...")
            Call loadwebsets()
        End If

    End Sub
End Class

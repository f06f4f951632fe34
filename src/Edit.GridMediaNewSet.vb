' Manages the question grid of a quiz set stored as a Jet database file in the application folder,
' whose file name is held in setopen. When the current row changes, the current-cell handler reads
' that row's clip blob from the file by seq to show a picture, or shows the play button for Sound
' and Spell rows, which Button2_Click passes to BASS from pinned memory. myposition remembers the
' last binding position handled so repeat events do nothing, and callers set it to -9 to force a
' refresh after saving. Dropped files go through adddropped and a picked picture through
' Button3_Click, both shrinking large JPEGs with ResizeImage and VaryQualityLevel into numbered
' temp files. The new-set menu copies a blank template to a new .qnp file, binds the adapters to
' it and lays out the grid columns.
Option Strict Off
Option Explicit On
Imports System
Imports System.Drawing
Imports System.IO
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports Un4seen.Bass
Partial Public Class Edit

    ''' <summary>
    ''' Runs on every current-cell change and is also called directly with Nothing arguments after
    ''' saves; it leaves early when the binding position is unchanged, so moving between cells of
    ''' the same row does no database work, and when no set is open.
    ''' </summary>
    Private Sub QuestionsDataGridView_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuestionsDataGridView.CurrentCellChanged
        'display image/play sound 
        If QuestionsBindingSource.Position = myposition Then Exit Sub
        If setopen = "" Then Exit Sub

        ' Errors here, such as no current row on an empty grid, are swallowed so the rest of the
        ' handler still runs.
        Try
            ' Picture and play button are hidden first so a row of another type shows nothing left
            ' over from the previous row.
            PictureBox1.Visible = False : PictureBox1.Image = Nothing
            Button2.Visible = False
            ' The picture bytes are fetched from the set file by seq rather than from the grid
            ' cell, so a row not yet saved finds no match and goes to the Else branch.
            If QuestionsDataGridView("type", Me.QuestionsDataGridView.CurrentRow.Index).Value = "Picture" Then
                Dim cnPix As New OleDbConnection
                Dim cmPix As OleDbCommand
                Dim rdrPix As OleDbDataReader
                Dim bytes As Byte()

                cnPix.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\" & setopen
                cnPix.Open()
                cmPix = cnPix.CreateCommand
                ' OleDb placeholders are positional; the one parameter added next fills this ?
                ' with the row's seq.
                cmPix.CommandText = "SELECT clip FROM questions WHERE seq = ?"
                cmPix.Parameters.AddWithValue("?", QuestionsDataGridView("seq", Me.QuestionsDataGridView.CurrentRow.Index).Value)
                rdrPix = cmPix.ExecuteReader

                If rdrPix.Read AndAlso Not IsDBNull(rdrPix(0)) Then
                    bytes = CType(rdrPix(0), Byte())
                    rdrPix.Close() : cnPix.Close() ' a picture that fails to load below leaves the set file free
                    Dim s As New MemoryStream(bytes)
                    ' s stays open: the bitmap reads from it for as long as it is shown.
                    PictureBox1.Image = New Bitmap(s)
                Else
                    rdrPix.Close()
                    cnPix.Close()
                    cmPix.Dispose()
                    cnPix.Dispose()
                    ' No saved row or no picture for this seq: close the reader (an open one keeps
                    ' the set file from being saved) and leave before myposition is updated, so the
                    ' next cell change tries again.
                    Exit Sub
                End If

                rdrPix.Close()
                cnPix.Close()
                cmPix.Dispose()
                cnPix.Dispose()
                ' Zoom fits the bitmap inside the box while keeping its proportions.
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                PictureBox1.Visible = True
            End If
            ' Sound and Spell rows both carry an audio clip, so either gets the play button;
            ' nothing is read until Button2 is clicked.
            If QuestionsDataGridView("type", Me.QuestionsDataGridView.CurrentRow.Index).Value = "Sound" Or QuestionsDataGridView("type", Me.QuestionsDataGridView.CurrentRow.Index).Value = "Spell" Then Button2.Visible = True
        Catch
        End Try

        ' Reached only when a picture loaded or the row is not a picture, since the Else branch
        ' above leaves earlier.
        myposition = QuestionsBindingSource.Position
        Try
            ' For any type other than these three, a clip left from an earlier type is set to
            ' Nothing and committed with EndEdit, so a row changed away from Picture, Sound or
            ' Spell does not keep its old blob.
            If Not QuestionsDataGridView("type", Me.QuestionsDataGridView.CurrentRow.Index).Value = "Sound" _
            And Not QuestionsDataGridView("type", Me.QuestionsDataGridView.CurrentRow.Index).Value = "Picture" _
            And Not QuestionsDataGridView("type", Me.QuestionsDataGridView.CurrentRow.Index).Value = "Spell" _
            Then
                If Not IsDBNull(QuestionsDataGridView("clip", Me.QuestionsDataGridView.CurrentRow.Index).Value) Then
                    QuestionsDataGridView("clip", Me.QuestionsDataGridView.CurrentRow.Index).Value = Nothing
                    PictureBox1.Visible = False : PictureBox1.Image = Nothing : Button2.Visible = False
                    QuestionsBindingSource.EndEdit()
                End If
            End If
        Catch
        End Try

        ' ToolStripButton1_Click is called with Nothing for sender and e, so that handler must not
        ' rely on them.
        If ListBox2.Visible = True Then ListBox2.Visible = False : ToolStripButton1_Click(Nothing, Nothing)

        ' Refreshes the caption size after any clip clearing above.
        displayDBsize()


    End Sub

    ''' <summary>
    ''' Reads the file size through the COM Scripting.FileSystemObject by late binding, which Option
    ''' Strict Off allows. Example: a 2,150,400 byte file gives 2100, not under 1024, so it becomes
    ''' 2100 / 1024 rounded to two places, shown as 2.05 Mb.
    ''' </summary>
    Sub displayDBsize()
        If setopen <> "" Then
            Dim size As String
            Dim setfile As Object
            setfile = CreateObject("Scripting.FileSystemObject")
            setfile = setfile.GetFile(My.Application.Info.DirectoryPath & "\" & setopen)
            ' size is a String; the rounded number is turned into text here and back into a number
            ' for the comparison and division below.
            size = Math.Round(setfile.Size / 1024, 0)
            If size < 1024 Then size = size & " KB" Else size = Math.Round(size / 1024, 2) : size = size & " Mb"
            Me.Text = "Quiz Editor" & " - " & setopen & "    [" & size & "]"
        End If
    End Sub

    ''' <summary>
    ''' Turns one dropped file into one new question row; every outcome, added or skipped, is
    ''' appended to imagemodtext for the results window. Nothing is saved here: the drop handler
    ''' saves once after all files.
    ''' </summary>
    Private Sub adddropped(ByVal dropfile As String)
        'add the images chosen to the database
        Dim filein As String = dropfile
        Dim extfile As String
        Dim filename As String
        Dim sizekb As Integer
        Dim resized As Boolean = False
        Dim qualityreduced As Boolean = False
        Dim dropstream As FileStream
        Dim dropbytes() As Byte
        Dim nrow As DataRow

        ' The row is made up front but added to the table only at the end, so a skipped file
        ' leaves the table unchanged.
        nrow = Blank_setDataSet.Tables("questions").NewRow

        extfile = LCase$(System.IO.Path.GetExtension(dropfile))
        ' LCase lets ".JPG" match; any other extension is logged and skipped.
        If extfile <> ".jpg" And extfile <> ".wav" And extfile <> ".mp3" And extfile <> ".ogg" Then
            imagemodtext = imagemodtext & "Skipped '" & My.Computer.FileSystem.GetName(filein) & "' not correct file type." & ControlChars.CrLf
            Exit Sub
        End If

        Dim myimage As Image
        ' Each pass rereads dropfile, which after a shrink step names the newest temp file.
        ' Example: a 400 x 300 picture of 40 KB is resized to 238 x 178, reread, and if still 20
        ' KB gets one quality pass and is read again; at 10 KB the loop ends. When no resize was
        ' needed, the loop ends after the single quality pass.
        Do
            dropstream = New FileStream(dropfile, FileMode.Open, FileAccess.Read, FileShare.Read)
            ReDim dropbytes(dropstream.Length - 1)
            dropstream.Read(dropbytes, 0, dropbytes.Length)
            sizekb = Math.Round(dropstream.Length / 1024)
            dropstream.Close()
            If extfile <> ".jpg" Then Exit Do 'sounds are not resized
            ' Image.FromFile keeps its file locked while the image lives, so the previous pass's
            ' image is disposed before the next file is loaded.
            If myimage IsNot Nothing Then myimage.Dispose()
            myimage = Image.FromFile(dropfile)
            ' Set only on the first pass, so it describes the file as dropped; it is added to the
            ' log later only when the picture was shrunk.
            If resized = False And qualityreduced = False Then originalimagetext = "Fixed resolution " & myimage.Width & " x " & myimage.Height & ", size " & FormatNumber(sizekb, 0) & " KB. "
            If sizekb <= 13 Then Exit Do 'image size ok, it's within the limit
            If resized = True And qualityreduced = True Then
                imagemodtext = imagemodtext & "Skipped image '" & My.Computer.FileSystem.GetName(filein) & "' " & myimage.Width & " x " & myimage.Height & ", size " & FormatNumber(sizekb, 0) & " KB" & ControlChars.CrLf
                myimage.Dispose()
                Exit Sub 'image still too big
            End If
            If resized = False Then
                If myimage.Width > 238 Or myimage.Height > 182 Then
                    ResizeImage(dropfile)
                    ' ResizeImage and VaryQualityLevel raise resizecnt before writing, so
                    ' rebuilding the name from resizecnt points at the file just written.
                    dropfile = System.IO.Path.GetTempPath & "MQ_tmp" & resizecnt
                    resized = True 'already resized
                    Continue Do 'jump loop to start of loop from here so the newly resized image can again be checked for the size.
                End If
            End If
            If qualityreduced = True Then Exit Do
            VaryQualityLevel(dropfile)
            dropfile = System.IO.Path.GetTempPath & "MQ_tmp" & resizecnt
            qualityreduced = True 'already reduced in quality
        Loop

        ' myimage is the last file loaded, so the logged size and dimensions are those after any
        ' shrinking.
        If extfile = ".jpg" Then
            If resized = True Or qualityreduced = True Then imagemodtext = imagemodtext & originalimagetext
            imagemodtext = imagemodtext & "Added image '" & My.Computer.FileSystem.GetName(filein) & "' " & myimage.Width & " x " & myimage.Height & ", size " & FormatNumber(sizekb, 0) & " KB" & ControlChars.CrLf
            myimage.Dispose()
        End If
        'finished process on each selected file so now add to database
        If extfile = ".wav" Or extfile = ".mp3" Or extfile = ".ogg" Then
            ' Sounds are never shrunk; over 100 KB they are refused here.
            If sizekb > 100 Then
                imagemodtext = imagemodtext & "Skipped sound '" & My.Computer.FileSystem.GetName(filein) & "', size " & FormatNumber(sizekb, 0) & " KB (Add via 'Add Sound' to edit)" & ControlChars.CrLf
                Exit Sub
            Else
                imagemodtext = imagemodtext & "Added sound '" & My.Computer.FileSystem.GetName(filein) & "', size " & FormatNumber(sizekb, 0) & " KB" & ControlChars.CrLf
            End If
        End If

        ' dropbytes holds the last file read in the loop, so a shrunk image stores its reduced
        ' bytes.
        nrow("clip") = dropbytes
        If extfile = ".jpg" Then nrow("type") = "Picture"
        If extfile = ".wav" Then nrow("type") = "Sound"
        If extfile = ".mp3" Then nrow("type") = "Sound"
        If extfile = ".ogg" Then nrow("type") = "Sound"
        'assume image dropped into editor is the question and no extra necessary information, so this name is the question
        filename = My.Computer.FileSystem.GetName(filein)
        ' Drops the last four characters, for every accepted extension the dot and three letters:
        ' "photo.jpg" becomes "photo".
        nrow("question") = Microsoft.VisualBasic.Left(filename, filename.Length - 4)
        ' Adding to the DataTable only changes memory; the row reaches the file when the drop
        ' handler calls SaveDb.
        Blank_setDataSet.Tables("questions").Rows.Add(nrow)

        dropstream.Close()
        dropstream.Dispose()
        ' Lets the window repaint between files of a large drop.
        Application.DoEvents()

    End Sub

    Private Sub QuestionsDataGridView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles QuestionsDataGridView.DragDrop
        ' option to drag in images and sounds and make the filename the question text
        Dim files As String()
        Dim i As Integer

        Me.Activate()
        ' The caption still holding its no-set title means no set is open.
        If Me.Text = "Mega Quiz Editor" Then MsgBox("You must have a set opened to be able to drag sounds and images into.", MsgBoxStyle.Information, "Error no set...") : Exit Sub

        Me.Cursor = Cursors.WaitCursor
        GroupBox1.Enabled = True

        imagemodtext = ""
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            files = e.Data.GetData(DataFormats.FileDrop)

            For i = 0 To files.Length - 1
                adddropped(files(i))
            Next i

            ' One save covers every row added by the loop above.
            SaveDb()
            ' -9 can never equal a binding position, which is zero or more, or -1 when empty, so
            ' the direct call below always reloads the current row.
            myposition = -9
            GroupBox1.Enabled = True
            QuestionsDataGridView_CurrentCellChanged(Nothing, Nothing)

            Application.DoEvents()
            ' Selects column 1 of the top row so the view starts at the top after the save.
            If QuestionsDataGridView.RowCount > 0 Then QuestionsDataGridView.CurrentCell = QuestionsDataGridView.Item(1, 0)
            Me.Cursor = Cursors.Default

            drag_results.Show()
            drag_results.RichTextBox1.Text = imagemodtext
            displayDBsize()

            ListBox2.Visible = False
            ToolStripButton1_Click(Nothing, Nothing)

        End If

    End Sub

    Private Sub QuestionsDataGridView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles QuestionsDataGridView.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Without setting Effect the grid refuses the drop and DragDrop never fires.
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Private Sub QuestionsDataGridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles QuestionsDataGridView.KeyDown
        ' Escape only sets the shared cancelit flag; nothing here clears it.
        If e.KeyCode = Keys.Escape Then
            cancelit = True
        End If
    End Sub

    Private Sub QuestionsDataGridView_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles QuestionsDataGridView.RowEnter
        Label1.Text = ""
    End Sub

    ''' <summary>
    ''' Loops until a valid name is given or the prompt returns an empty string. A name is refused
    ''' if it has a dot, more than 26 characters, a listed character, or matches an existing .qz or
    ''' .qnp file.
    ''' </summary>
    Private Sub NewSetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewSetToolStripMenuItem.Click

        Dim SetName As String
        Dim SetIn As String
        Dim MyChar As String
        Dim poschar As Integer

        Do
            SetName = InputBox("Enter New Quiz Set Name: ", "New Set...")
            If SetName = "" Then Exit Sub
            ' Continue Do returns to the prompt with a new InputBox.
            If SetName.Contains(".") Then MsgBox("Enter new quiz set name, excluding file extension.", MsgBoxStyle.Exclamation, "Error...") : Continue Do

            SetIn = SetName
            Dim charlen As Integer = Len(SetIn)

            'Ok, so checking a filename against the invalid characters. 
            If charlen > 26 Then ' limit on set name length
                MessageBox.Show("Set name is too long, input another.", "Invalid set name...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Continue Do
            End If

            ' Peels one character off the front each pass.
            For poschar = 1 To charlen
                MyChar = Microsoft.VisualBasic.Left(SetIn, 1)
                ' Right with charlen - poschar keeps the unread tail: for "ab" the first pass
                ' takes "a" and leaves "b", the second takes "b" and leaves "". Continue Do inside
                ' this For jumps straight back to the name prompt.
                SetIn = Microsoft.VisualBasic.Right(SetIn, charlen - poschar)
                If MyChar = "\" Or MyChar = "/" Or MyChar = "&" Or MyChar = "*" Or MyChar = "^" Or MyChar = "$" _
                    Or MyChar = "£" Or MyChar = "?" Or MyChar = ">" Or MyChar = "<" Or MyChar = "|" Or MyChar = ":" _
                    Or MyChar = Chr(34) Or MyChar = Chr(39) Or MyChar = "%" Or MyChar = "," Or MyChar = "." Then
                    MessageBox.Show("Set name contains the invalid character [ " & MyChar & " ] input another name.", "Invalid set name...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Continue Do
                End If
            Next

            ' so, does a set exist
            SetName = LCase(SetName)
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\" & SetName & ".qz") = True Then MsgBox("That set name is already in use, choose another set name!", MsgBoxStyle.Information, "Existing Set name conflict...") : Continue Do
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\" & SetName & ".qnp") = True Then MsgBox("That set name is already in use, choose another set name!", MsgBoxStyle.Information, "Un-Published Set name conflict...") : Continue Do
            Exit Do
        Loop

        ' The blank template must be in the application folder; without it no set is made.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\" & "blank set.qq") = False Then
            MsgBox("A vital file has been deleted so a new set cannot be created. Repair or re-install Mega Quiz to resolve this.", MsgBoxStyle.Information, "New set creation error...")
            Exit Sub
        End If

        ' Every new set starts as a .qnp copy of the template; the loop above has ruled out an
        ' existing file of that name.
        My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\" & "blank set.qq", My.Application.Info.DirectoryPath & "\" & SetName & ".qnp")

        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\" & SetName & ".qnp") Then
            ' The table adapter is pointed at the new file before Fill, so the grid shows the
            ' copy's rows.
            Me.QuestionsTableAdapter.Connection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\" & SetName & ".qnp"
            Me.QuestionsTableAdapter.Fill(Me.Blank_setDataSet.questions)
            Me.QuestionsBindingNavigator.BindingSource = QuestionsBindingSource
            ' Descending seq puts the highest seq first.
            Me.QuestionsDataGridView.Sort(QuestionsDataGridView.Columns("seq"), System.ComponentModel.ListSortDirection.Descending)
            ' setopen is what the other handlers test to know a set is open and which file to
            ' query.
            setopen = SetName & ".qnp"
            Me.Text = "Quiz Editor" & " - " & setopen

            AuthorTableOK = True
            ' A failure to read authortable leaves AuthorTableOK False instead of stopping set
            ' creation.
            Try
                Me.AuthortableTableAdapter.Connection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\" & SetName & ".qnp"
                Me.AuthortableTableAdapter.Fill(Me.Blank_setDataSet.authortable)
            Catch
                AuthorTableOK = False ' cannot add/display authortable entries as original SPB accesses could not be read.
            End Try

        Else
            MsgBox("Error creating new quiz set!", MsgBoxStyle.Exclamation, "Error...")
        End If

        ' clip and seq are hidden, but seq is still read from the grid for the picture and sound
        ' lookups.
        Me.QuestionsDataGridView.Columns("clip").Visible = False
        Me.QuestionsDataGridView.Columns("seq").Visible = False
        QuestionsDataGridView.ColumnHeadersVisible = True
        Me.QuestionsDataGridView.Columns("seq").Width = 30
        Me.QuestionsDataGridView.Columns("type").Width = 85
        Me.QuestionsDataGridView.Columns("question").Width = 400
        Me.QuestionsDataGridView.Columns("q1").Width = 100
        Me.QuestionsDataGridView.Columns("q2").Width = 100
        Me.QuestionsDataGridView.Columns("q3").Width = 100
        Me.QuestionsDataGridView.Columns("answer").Width = 50
        Me.QuestionsDataGridView.Columns("explain").Width = 200

        Me.QuestionsDataGridView.Columns("q1").HeaderText = "Answer 1"
        Me.QuestionsDataGridView.Columns("q2").HeaderText = "Answer 2"
        Me.QuestionsDataGridView.Columns("q3").HeaderText = "Answer 3"
        Me.QuestionsDataGridView.Columns("answer").HeaderText = "Answer#"
        Me.QuestionsDataGridView.Columns("type").HeaderText = "Question Type"
        Me.QuestionsDataGridView.Columns("question").HeaderText = "Question"
        Me.QuestionsDataGridView.Columns("explain").HeaderText = "Explanation"

        ' GroupBox1 is enabled only when the grid has rows.
        If Me.QuestionsDataGridView.RowCount <= 0 Then Me.GroupBox1.Enabled = False Else Me.GroupBox1.Enabled = True
        hasvalidationerror = True
        compresseddone = False
        ToolStripButton1_Click(Nothing, Nothing)
        ' Together with the direct call below, -9 forces the current-cell handler to run for the
        ' newly bound grid.
        myposition = -9
        Me.QuestionsDataGridView.Focus()
        QuestionsDataGridView_CurrentCellChanged(Nothing, Nothing)

        NewSet = True
        Label2.Text = "New set created, now click the 'Add New Question' icon (yellow plus symbol)"

        ' The tooltip is placed 188 pixels in and 20 pixels above the bottom of Panel1.
        If NewSet = True Then ToolTip1.Show("New set created, Click the + to add a new Question", Me.Panel1, 188, Me.Panel1.Height - 20)
        do_status("open")
    End Sub

    ''' <summary>
    ''' A click while a clip is playing stops it; otherwise the clip is read from the file by seq,
    ''' copied into a new array and handed to BASS as a memory stream.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' play sound

        If setopen = "" Then Exit Sub
        If Bass.BASS_ChannelIsActive(BassStream) = BASSActive.BASS_ACTIVE_PLAYING Then
            Bass.BASS_ChannelStop(BassStream)
            Exit Sub
        End If

        Dim cnPix As New OleDbConnection
        Dim cmPix As OleDbCommand
        Dim rdrPix As OleDbDataReader
        Dim bytes As Byte()
        Dim clipbytes As Byte()
        Dim cliplength As Long

        Try
            If QuestionsDataGridView("type", Me.QuestionsDataGridView.CurrentRow.Index).Value = "Sound" Or QuestionsDataGridView("type", Me.QuestionsDataGridView.CurrentRow.Index).Value = "Spell" Then
                ' The grid cell is only checked for DBNull here; the bytes played come from the
                ' file.
                If Not IsDBNull(QuestionsDataGridView("clip", Me.QuestionsDataGridView.CurrentRow.Index).Value) Then
                    cnPix.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\" & setopen & ";"
                    cnPix.Open()
                    cmPix = cnPix.CreateCommand
                    cmPix.CommandText = "SELECT clip FROM questions WHERE seq = ?"
                    cmPix.Parameters.AddWithValue("?", QuestionsDataGridView("seq", Me.QuestionsDataGridView.CurrentRow.Index).Value)
                    rdrPix = cmPix.ExecuteReader

                    If rdrPix.Read Then
                        bytes = CType(rdrPix(0), Byte())
                        ' stream is a field shared with other code in the form, and it is closed
                        ' once the copy is made.
                        stream = New IO.MemoryStream(bytes)
                        cliplength = stream.Length
                        clipbytes = New Byte(cliplength - 1) {}

                        stream.Read(clipbytes, 0, cliplength)
                        stream.Close()
                        ' the last clip played is let go first, then the byte array is pinned in memory
                        Bass.BASS_StreamFree(BassStream) : If _hGCFile.IsAllocated Then _hGCFile.Free()
                        ' The pin holds the array at a fixed address while BASS reads from the
                        ' pointer during playback, so it stays in _hGCFile and is released only
                        ' before the next clip.
                        _hGCFile = GCHandle.Alloc(clipbytes, GCHandleType.Pinned)
                        ' Offset 0 and the full length pass the whole clip; BASS_SAMPLE_FLOAT asks
                        ' for floating-point sample data.
                        BassStream = Bass.BASS_StreamCreateFile(_hGCFile.AddrOfPinnedObject, 0, cliplength, BASSFlag.BASS_SAMPLE_FLOAT)
                        Bass.BASS_ChannelPlay(BassStream, False)
                    End If

                    rdrPix.Close()
                    cnPix.Close()
                    cmPix.Dispose()
                    cnPix.Dispose()
                Else
                    MsgBox("No sound data present, use the 'Add Sound' button.", MsgBoxStyle.Exclamation, "Error...")
                End If

            End If

        Catch
            ' Any exception while fetching or playing shows the question text instead.
            MsgBox("Error opening Sound for question:" & ControlChars.CrLf & QuestionsDataGridView("question", Me.QuestionsDataGridView.CurrentRow.Index).Value, MsgBoxStyle.Information, "Faulty sound...")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Appends the ListBox2 selection to answer 1, with a space if the box already has text: "Red"
    ''' then "Car" gives "Red Car". The next two handlers do the same for answers 2 and 3.
    ''' </summary>
    Private Sub CopyToAnswer1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToAnswer1ToolStripMenuItem.Click
        If Q1TextBox.Text = "" Then
            Q1TextBox.Text = ListBox2.Text
        Else
            Q1TextBox.Text = Q1TextBox.Text & " " & ListBox2.Text
        End If
        do_status("edit")
    End Sub

    Private Sub CopyToAnswer2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToAnswer2ToolStripMenuItem.Click
        If Q2TextBox.Text = "" Then
            Q2TextBox.Text = ListBox2.Text
        Else
            Q2TextBox.Text = Q2TextBox.Text & " " & ListBox2.Text
        End If
        do_status("edit")
    End Sub

    Private Sub CopyToAnswer3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToAnswer3ToolStripMenuItem.Click
        If Q3TextBox.Text = "" Then
            Q3TextBox.Text = ListBox2.Text
        Else
            Q3TextBox.Text = Q3TextBox.Text & " " & ListBox2.Text
        End If
        do_status("edit")
    End Sub

    ''' <summary>
    ''' The picture goes into the current row's clip cell and is saved at once; the row's type must
    ''' already be Picture.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Add a picture to the selected question
        If setopen = "" Or QuestionsBindingSource.Count = 0 Then
            MsgBox("You must have a set opened with a question to add a picture to.", MsgBoxStyle.Information, "Error no set...")
            Exit Sub
        End If
        If Not (QuestionsDataGridView.Item("type", QuestionsDataGridView.CurrentRow.Index).Value = "Picture") Then
            MsgBox("Change Type to Picture before adding a picture.", MsgBoxStyle.Information, "Wrong type...")
            Exit Sub
        End If

        Dim ofd As New OpenFileDialog
        ofd.Filter = "JPG Images|*.jpg"
        ofd.Title = "Select Picture"
        ofd.FileName = ""
        ofd.ShowDialog()
        ' An empty file name means the dialog was cancelled.
        If ofd.FileName = "" Then Exit Sub

        ' Shrunk as dropped pictures are: fitted to 238 x 182 if larger, then one lower quality
        ' pass, and refused if still over 13 KB.
        Dim picfile As String = ofd.FileName
        Dim bytes As Byte() = File.ReadAllBytes(picfile)
        ' Sizes are rounded KB: 13,721 bytes is 13.4 and passes, 13,824 bytes is 13.5, rounds to
        ' 14 and goes on to shrinking.
        If Math.Round(bytes.Length / 1024) > 13 Then
            Dim big As Boolean
            Using img As Image = Image.FromFile(picfile)
                big = img.Width > 238 Or img.Height > 182
            End Using
            ' Example: a 300 x 200 picture of 20 KB scales by 238/300 to 238 x 159 in a new temp
            ' file, whose bytes replace the original's.
            If big Then ResizeImage(picfile) : picfile = Path.GetTempPath & "MQ_tmp" & resizecnt : bytes = File.ReadAllBytes(picfile)
        End If
        ' VaryQualityLevel reads picfile, which is the resized temp file after a resize or the
        ' original otherwise, and writes the next temp file.
        If Math.Round(bytes.Length / 1024) > 13 Then VaryQualityLevel(picfile) : bytes = File.ReadAllBytes(Path.GetTempPath & "MQ_tmp" & resizecnt)
        If Math.Round(bytes.Length / 1024) > 13 Then
            MsgBox("The picture is too large, size " & FormatNumber(Math.Round(bytes.Length / 1024), 0) & " KB, limit 13 KB", MsgBoxStyle.Information, "File to large...")
            Exit Sub
        End If

        ' SaveDb must come before the refresh, because the current-cell handler reads the picture
        ' from the file, not from this cell.
        QuestionsDataGridView.Item("clip", QuestionsDataGridView.CurrentRow.Index).Value = bytes
        SaveDb()
        myposition = -9
        QuestionsDataGridView_CurrentCellChanged(Nothing, Nothing)
        do_status("edit")
        displayDBsize()
        ToolTip1.Hide(Button3)
        Label2.Text = "Next type the correct and alternative answers for the picture"
    End Sub

    ''' <summary>
    ''' Scales by the smaller of the two ratios so both sides fit: 476 x 182 uses min(0.5, 1.0) =
    ''' 0.5 and gives 238 x 91. Max(1, ...) keeps each side at least one pixel.
    ''' </summary>
    Private Sub ResizeImage(ByVal imagefile As String)
        ' Fits the picture within 238 x 182, keeping its proportions, in the next temp file.
        resizecnt = resizecnt + 1
        Using img As Image = Image.FromFile(imagefile)
            Dim scale As Double = Math.Min(238 / img.Width, 182 / img.Height)
            Using small As New Bitmap(img, Math.Max(1, CInt(img.Width * scale)), Math.Max(1, CInt(img.Height * scale)))
                small.Save(Path.GetTempPath & "MQ_tmp" & resizecnt, Imaging.ImageFormat.Jpeg)
            End Using
        End Using
    End Sub

    Private Sub VaryQualityLevel(ByVal imagefile As String)
        ' Saves the picture again at a lower JPEG quality in the next temp file.
        resizecnt = resizecnt + 1
        Dim params As New Imaging.EncoderParameters(1)
        ' The JPEG encoder's quality parameter takes a 64-bit value on a 0 to 100 scale, hence
        ' 50L.
        params.Param(0) = New Imaging.EncoderParameter(Imaging.Encoder.Quality, 50L)
        Using img As Image = Image.FromFile(imagefile)
            ' The JPEG codec is picked from the installed encoders by the JPEG format GUID, so the
            ' quality parameter applies.
            img.Save(Path.GetTempPath & "MQ_tmp" & resizecnt, Imaging.ImageCodecInfo.GetImageEncoders().First(Function(c) c.FormatID = Imaging.ImageFormat.Jpeg.Guid), params)
        End Using
    End Sub

End Class

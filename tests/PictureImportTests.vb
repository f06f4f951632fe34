Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' The editor's Add Picture button, files dropped into the editor, and Import Questions, each run
''' from the start screen's Edit button on set files made here.
''' </summary>
Public Class PictureImportTests

    ''' <summary>
    ''' Every picture, blob and import text file these tests write goes under this one temp folder,
    ''' and each helper that writes there creates it first, so any test can run first.
    ''' </summary>
    Private Shared ReadOnly Work As String = IO.Path.Combine(IO.Path.GetTempPath(), "picture_tests")

    ''' <summary>Start's "Edit / Make Sets" button, then File, Open Set on the given set file (if any).</summary>
    Private Shared Function OpenEditor(Optional ByVal setfile As String = Nothing) As Edit
        ' Start is shown before its Edit / Make Sets button is clicked, and Edit is then read from
        ' the same default-instance collection.
        Dim st = Global.Quiz.My.MyProject.Forms.Start
        st.Show()
        st.Button1.PerformClick()
        Dim ed = Global.Quiz.My.MyProject.Forms.Edit
        ' With no set file the editor comes back with nothing opened, which
        ' EveryDropTargetTakesFilesOnceASetIsOpen needs in order to get the no-set message.
        If setfile IsNot Nothing Then
            ' The path is queued before the menu click, because that click is the one that asks
            ' for a file.
            Ui.Inputs.Enqueue(setfile)
            ed.OpenSetToolStripMenuItem.PerformClick()
        End If
        Return ed
    End Function

    ''' <summary>
    ''' Both windows are closed so that no form from one test stays open into the next.
    ''' </summary>
    Private Shared Sub CloseEditor(ByVal ed As Edit)
        ed.Close()
        Global.Quiz.My.MyProject.Forms.Start.Close()
    End Sub

    ''' <summary>The set file's rows in seq order: type, question, q1, q2, q3, answer, clip length.</summary>
    Private Shared Function Rows(ByVal setfile As String) As List(Of Object())
        ' Rows reads the database file itself rather than the editor's grid, so a test sees only
        ' what the editor has written. SQL length() of the clip gives its size in bytes, and a
        ' NULL column comes back as Nothing.
        Dim result As New List(Of Object())
        Using c As New SqliteConnection("Data Source=" & setfile)
            c.Open()
            Using r = New SqliteCommand("SELECT type, question, q1, q2, q3, answer, length(clip) FROM questions ORDER BY seq", c).ExecuteReader()
                While r.Read()
                    ' Each row becomes a seven-element array in SELECT order, so index 1 is the
                    ' question and index 6 is the clip length.
                    result.Add(Enumerable.Range(0, 7).Select(Function(i) If(r.IsDBNull(i), Nothing, r.GetValue(i))).ToArray())
                End While
            End Using
        End Using
        Return result
    End Function

    ''' <summary>A JPEG of the given size: smooth shapes, or random noise that no shrinking brings to 13 KB.</summary>
    Private Shared Function Picture(ByVal name As String, ByVal w As Integer, ByVal h As Integer, Optional ByVal noise As Boolean = False) As String
        Directory.CreateDirectory(Work)
        Dim path = IO.Path.Combine(Work, name)
        ' A fixed seed draws the same shapes and noise on every run, so file sizes, and the sizes
        ' the editor derives from them, repeat.
        Dim rnd As New Random(1)
        Using bmp As New Drawing.Bitmap(w, h), g = Drawing.Graphics.FromImage(bmp)
            g.Clear(Drawing.Color.SkyBlue)
            ' It draws 41 ellipses at random spots, each a fifth of the picture's width and
            ' height. For example, 1600 x 1200 gives 320 x 240 ellipses.
            For i = 0 To 40
                g.FillEllipse(New Drawing.SolidBrush(Drawing.Color.FromArgb(rnd.Next(256), rnd.Next(256), rnd.Next(256))), rnd.Next(w), rnd.Next(h), w \ 5, h \ 5)
            Next
            ' Noise gives every pixel a random colour, so JPEG finds little to compress.
            ' DroppedFilesBecomeQuestionsOrAreSkippedAndReported expects such a picture to be
            ' skipped.
            If noise Then
                For x = 0 To w - 1
                    For y = 0 To h - 1
                        bmp.SetPixel(x, y, Drawing.Color.FromArgb(rnd.Next(256), rnd.Next(256), rnd.Next(256)))
                    Next
                Next
            End If
            ' The file is saved as JPEG whatever extension the name has.
            bmp.Save(path, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Return path
    End Function

    Private Shared Function Blob(ByVal name As String, ByVal size As Integer) As String
        Directory.CreateDirectory(Work)
        Dim path = IO.Path.Combine(Work, name)
        ' Only the name's extension and the byte count matter to the drop tests. For example,
        ' 20000 bytes is what the report shows for bell.wav.
        File.WriteAllBytes(path, New Byte(size - 1) {})
        Return path
    End Function

    ''' <summary>Drops the files on a control the way its DragDrop event would.</summary>
    Private Shared Sub Drop(ByVal target As Control, ParamArray ByVal files As String())
        ' The FileDrop data holds the path array the way a drop from the desktop would. A key
        ' state of 0 and coordinates of 0, 0 mean no modifier keys and a drop point at the origin.
        Dim data As New DataObject(DataFormats.FileDrop, files)
        Dim e As New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.All)
        ' The protected OnDragDrop method is named here, so the control's DragDrop handlers run
        ' without a real drag.
        Ui.Raise(target, "OnDragDrop", e)
    End Sub

    Private Shared Sub Click(ByVal target As Control)
        Ui.Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Clicks the chosen label of the layout window once it shows.</summary>
    Private Shared Sub ChooseLayout(ByVal pick As Func(Of format, Control))
        ' Call this before the Import click: the timer ticks while that click is still showing the
        ' layout window, and each tick polls for a visible format form.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.OfType(Of format).FirstOrDefault(Function(x) x.Visible)
                               ' The timer is disposed before the click, so it acts once per call
                               ' and cannot click a later window.
                               If f IsNot Nothing Then t.Dispose() : Click(pick(f))
                           End Sub
        t.Start()
    End Sub

    Private Shared Sub SelectRow(ByVal ed As Edit, ByVal question As String)
        ' This moves the binding position to the first grid row whose question text matches. First
        ' throws if no row matches, which fails the test at this point.
        ed.QuestionsBindingSource.Position = ed.QuestionsDataGridView.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("question").Value) = question).Index
    End Sub

    <Fact>
    Public Sub AddPictureShrinksTheChosenJpegStoresAndShowsIt()
        Sets.Clear()
        ' Row 0 of this set is the Picture question whose clip the test checks.
        Dim setfile = Sets.Make("pics", ".qnp", Sets.Q("Picture", "Which animal?", "Cat", "Dog", "Cow", "1"), Sets.Q("Question", "Who?", "A", "B", "C", "1"))
        ' At 200 x 150 the picture is already small, while 1600 x 1200 has to be cut down.
        Dim small = Picture("small.jpg", 200, 150), big = Picture("big.jpg", 1600, 1200)
        ' The big file must start above 13 KB, or the shrink check below would prove nothing.
        Assert.True(New FileInfo(big).Length > 13 * 1024)
        Ui.Run(Sub()
                   Dim ed = OpenEditor(setfile)
                   SelectRow(ed, "Which animal?")
                   Ui.Inputs.Enqueue(small)
                   ed.Button3.PerformClick()
                   ' The small picture is stored unchanged, with the same byte count as its file.
                   Assert.Equal(New FileInfo(small).Length, CLng(Rows(setfile)(0)(6)))
                   Ui.Inputs.Enqueue(big)
                   ed.Button3.PerformClick()
                   Dim clip = Rows(setfile)(0)(6)
                   ' The big picture ends at most 13.5 KB, which is 13824 bytes.
                   Assert.InRange(CLng(clip), 1, CLng(Math.Round(13.5 * 1024)))
                   Assert.True(ed.PictureBox1.Visible)
                   ' At 238 wide, 1600 x 1200 scales to 178.5 high, which is inside the 182 limit,
                   ' so width is the bound.
                   Assert.Equal(238, ed.PictureBox1.Image.Width)
                   CloseEditor(ed)
               End Sub)
    End Sub

    <Fact>
    Public Sub AddPictureNeedsAnOpenSetAndAPictureQuestion()
        Sets.Clear()
        Dim setfile = Sets.Make("pics", ".qnp", Sets.Q("Question", "Who?", "A", "B", "C", "1"))
        Ui.Run(Sub()
                   Dim ed = OpenEditor(setfile)
                   ' On the first click the set holds only a Question row, which gives the Change
                   ' Type message.
                   ed.Button3.PerformClick()
                   ed.ToolStripTextBox2.Text = "nothing like this"
                   ' With that text in ToolStripTextBox2, the second click gets the no-question
                   ' message instead.
                   ed.Button3.PerformClick()
                   Assert.Equal({"Change Type to Picture before adding a picture.", "You must have a set opened with a question to add a picture to."}, Ui.Messages)
                   CloseEditor(ed)
               End Sub)
    End Sub

    <Fact>
    Public Sub DroppedFilesBecomeQuestionsOrAreSkippedAndReported()
        Sets.Clear()
        Dim setfile = Sets.Make("drops", ".qnp")
        ' Sounds of 20000 and 30000 bytes are kept and the 200 KB sound is skipped. The noise
        ' picture cannot be shrunk enough, and the .txt file is never a valid type.
        Dim files = {Picture("big cat.jpg", 1600, 1200), Picture("static.jpg", 800, 600, True), Blob("bell.wav", 20000),
                     Blob("long.mp3", 200 * 1024), Blob("horn.mp3", 30000), Blob("drum.ogg", 30000), Blob("notes.txt", 10)}
        Ui.Run(Sub()
                   Dim ed = OpenEditor(setfile)
                   Drop(ed.QuestionsDataGridView, files(6)) ' only a skipped file: the set stays empty
                   ' The cursor is back to default even when the drop added nothing.
                   Assert.Equal(Cursors.Default, ed.Cursor)
                   Drop(ed.QuestionsDataGridView, files)
                   Dim got = Rows(setfile)
                   ' Each added row gives its type and its question, which is the file name
                   ' without extension, in drop order with the skipped files left out.
                   Assert.Equal({"Picture big cat", "Sound bell", "Sound horn", "Sound drum"}, got.Select(Function(r) r(0) & " " & r(1)))
                   Assert.True(CLng(got(0)(6)) <= 13.5 * 1024)
                   ' Sounds are stored at full size, unlike pictures.
                   Assert.Equal(20000L, CLng(got(1)(6)))
                   Dim report = Global.Quiz.My.MyProject.Forms.drag_results
                   Assert.True(report.Visible)
                   Dim lines = report.RichTextBox1.Text
                   ' The report gives the fitted size, 238 x 178, and then the original resolution
                   ' on its own line.
                   Assert.Contains("Added image 'big cat.jpg' 238 x 178", lines)
                   Assert.Contains("Fixed resolution 1600 x 1200", lines)
                   Assert.Contains("Skipped image 'static.jpg'", lines)
                   Assert.Contains("Added sound 'bell.wav', size 20 KB", lines)
                   Assert.Contains("Skipped sound 'long.mp3', size 200 KB", lines)
                   Assert.Contains("Skipped 'notes.txt' not correct file type.", lines)
                   report.Close()
                   CloseEditor(ed)
               End Sub)
    End Sub

    <Fact>
    Public Sub EveryDropTargetTakesFilesOnceASetIsOpen()
        Sets.Clear()
        Dim setfile = Sets.Make("drops", ".qnp")
        Ui.Run(Sub()
                   ' The editor is opened without a set, so this first drop is refused.
                   Dim ed = OpenEditor()
                   Drop(ed.Panel6, Blob("a.wav", 100))
                   Assert.Equal({"You must have a set opened to be able to drag sounds and images into."}, Ui.Messages)
                   Ui.Inputs.Enqueue(setfile)
                   ed.OpenSetToolStripMenuItem.PerformClick()
                   ' Each of the four controls takes a drop, and names a to d show which control
                   ' produced each row, in order.
                   Drop(ed.Panel6, Blob("a.wav", 100))
                   Drop(ed.Label2, Blob("b.ogg", 100))
                   Drop(ed.QuestionTextBox, Blob("c.mp3", 100))
                   Drop(ed.ExplainTextBox, Picture("d.jpg", 100, 80))
                   Assert.Equal({"a", "b", "c", "d"}, Rows(setfile).Select(Function(r) CStr(r(1))))
                   Global.Quiz.My.MyProject.Forms.drag_results.Close()
                   CloseEditor(ed)
               End Sub)
    End Sub

    <Fact>
    Public Sub ImportTurnsTextBlocksIntoQuestionsWithTheAnswerInTurn()
        Sets.Clear()
        ' Each layout imports into its own set, so the rows from one import never mix with the
        ' other's.
        Dim setfile = Sets.Make("imported", ".qnp"), twolines = Sets.Make("twolines", ".qnp")
        Directory.CreateDirectory(Work)
        Dim txt = IO.Path.Combine(Work, "questions.txt"), q1 = IO.Path.Combine(Work, "q1.txt")
        ' In this file each block is a question line and three answer lines, with one or two blank
        ' lines between blocks. Numbering such as '1.', '2)' and '3 -' is dropped, and a trailing
        ' '.' or '!' becomes '?'. The first answer line is the right one and goes to slot 1, 2 and
        ' 3 in turn while the others keep their order. For example, Mars, Venus, Jupiter becomes
        ' Venus|Mars|Jupiter with answer 2.
        File.WriteAllLines(txt, {"1. What is the capital of France", "a) Paris.", "b) Lyon", "c) Nice", "",
                                 "2) Which planet is red!", "Mars", "Venus", "Jupiter", "", "",
                                 "3 - Largest ocean", "Pacific", "Atlantic", "Indian"})
        ' Each block here has one answer line, so only the slot for that turn is filled and the
        ' other two stay empty.
        File.WriteAllLines(q1, {"1. What is the capital of Italy", "Rome.", "", "2. How many legs has a spider", "Eight", "",
                                "3. Largest ocean", "Pacific"})
        Ui.Run(Sub()
                   Dim ed = OpenEditor()
                   ' The helper opens the target set, arms the layout pick, queues the text file,
                   ' imports, and saves so that Rows reads the result. It compares the question,
                   ' q1 to q3 and the answer joined by '|', with NULLs joining as empty.
                   Dim import = Sub(target As String, pick As Func(Of format, Control), questions As String, expected As String())
                                    Ui.Inputs.Enqueue(target)
                                    ed.OpenSetToolStripMenuItem.PerformClick()
                                    ChooseLayout(pick)
                                    Ui.Inputs.Enqueue(questions)
                                    ed.ImportQuestionsToolStripMenuItem.PerformClick()
                                    ed.SaveDb()
                                    Assert.Equal(expected, Rows(target).Select(Function(r) String.Join("|", r.Skip(1).Take(5))))
                                End Sub
                   ' Label6 sets ImportFormat to 3, as
                   ' EachLayoutAndItsSampleChooseTheirLinesPerQuestion maps it.
                   import(setfile, Function(f) f.Label6, txt, {"What is the capital of France?|Paris|Lyon|Nice|1",
                                                              "Which planet is red?|Venus|Mars|Jupiter|2",
                                                              "Largest ocean?|Atlantic|Indian|Pacific|3"})
                   ' Layout 1; 'Rome.' is a short answer whose '.' falls in the first five characters.
                   import(twolines, Function(f) f.Label2, q1, {"What is the capital of Italy?|Rome|||1",
                                                              "How many legs has a spider?||Eight||2",
                                                              "Largest ocean?|||Pacific|3"})
                   CloseEditor(ed)
               End Sub)
    End Sub

    <Fact>
    Public Sub EachLayoutAndItsSampleChooseTheirLinesPerQuestion()
        Ui.Run(Sub()
                   ' Labels are paired with numbers by index: the labels at 2k and 2k + 1, a
                   ' layout and its sample, both set layout k + 1.
                   For Each pick In {1, 1, 2, 2, 3, 3, 4, 4}.Select(Function(n, i) Tuple.Create(n, i))
                       Dim f As New format
                       f.Show()
                       ' The previous pass left ImportFormat non-zero, so making or showing a new
                       ' window must reset it to 0.
                       Assert.Equal(0, ImportFormat)
                       Click({f.Label2, f.Label3, f.Label5, f.Label4, f.Label7, f.Label6, f.Label9, f.Label8}(pick.Item2))
                       Assert.Equal(pick.Item1, ImportFormat)
                       ' A click both records the choice and disposes the window, which is why
                       ' each pass makes a new one.
                       Assert.True(f.IsDisposed)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub ImportStopsAtABlockWithTooFewOrTooManyLines()
        Sets.Clear()
        Dim setfile = Sets.Make("imported", ".qnp")
        Directory.CreateDirectory(Work)
        Dim few = IO.Path.Combine(Work, "few.txt"), many = IO.Path.Combine(Work, "many.txt")
        File.WriteAllLines(few, {"Q one", "A", "B", "C", "", "Q two", "A", "", "Q three", "A", "B", "C"})
        File.WriteAllLines(many, {"Q one", "A", "B", "C", "D", "", "Q two", "A", "B", "C"})
        Ui.Run(Sub()
                   Dim ed = OpenEditor(setfile)
                   For Each txt In {few, many}
                       ' Label7 chooses layout 3.
                       ChooseLayout(Function(f) f.Label7)
                       Ui.Inputs.Enqueue(txt)
                       ' Then it hands the file to Process.Start, which under Mono tries to run the .txt.
                       Assert.Throws(Of ComponentModel.Win32Exception)(Sub() ed.ImportQuestionsToolStripMenuItem.PerformClick())
                   Next
                   Assert.StartsWith("Import file not in correct format, inconsistent number of lines per question at line 8 for the question:" & vbCrLf & "'Q two?'", Ui.Messages(0))
                   Assert.Contains("Was expecting the next line to contain Alternative Answer1, but line was blank.", Ui.Messages(0))
                   Assert.StartsWith("Selected Import Type does not match import file format.", Ui.Messages(1))
                   Assert.EndsWith("Import stopped at line 5", Ui.Messages(1))
                   ed.SaveDb()
                   ' The few file leaves Q one and the partly read Q two, and the many file leaves
                   ' only its first Q one. Rows read before the stopping point are kept.
                   Assert.Equal({"Q one?", "Q two?", "Q one?"}, Rows(setfile).Select(Function(r) CStr(r(1))))
                   CloseEditor(ed)
               End Sub)
    End Sub

    <Fact>
    Public Sub PicturesAreFittedIn238By182ThenLoweredInQuality()
        Dim wide = Picture("wide.jpg", 1000, 400)
        Ui.Run(Sub()
                   Dim ed As New Edit
                   Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
                   ' Each step writes a temp file named MQ_tmp followed by resizecnt. Reading the
                   ' counter before and after shows how many files the two steps wrote.
                   Dim before = resizecnt
                   ' The private methods are called by reflection on a new Edit, each given a file
                   ' path.
                   GetType(Edit).GetMethod("ResizeImage", flags).Invoke(ed, {wide})
                   Dim fitted = IO.Path.GetTempPath() & "MQ_tmp" & resizecnt
                   Using img = Drawing.Image.FromFile(fitted)
                       ' Fitting 1000 x 400 inside 238 x 182 makes width the limit: 400 * 238 /
                       ' 1000 = 95.2, so the height is 95.
                       Assert.Equal({238, 95}, {img.Width, img.Height})
                       Assert.Equal(Drawing.Imaging.ImageFormat.Jpeg.Guid, img.RawFormat.Guid)
                   End Using
                   GetType(Edit).GetMethod("VaryQualityLevel", flags).Invoke(ed, {fitted})
                   ' Each step wrote one new numbered file.
                   Assert.Equal(before + 2, resizecnt)
                   ' The quality step's output is smaller than its input.
                   Assert.True(New FileInfo(IO.Path.GetTempPath() & "MQ_tmp" & resizecnt).Length < New FileInfo(fitted).Length)
                   ed.Dispose()
               End Sub)
    End Sub

End Class

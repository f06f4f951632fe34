''' <summary>
''' Drives the quiz set editor through its menus, buttons and bound controls on set files made by
''' Sets.Make in Sets.Folder, and checks both what the form shows and what reaches the SQLite file,
''' read back with Query on a separate connection. Each test goes through the local Run, which sets
''' the Start and Edit default instances to Nothing around the body, so My.Forms disposes them and
''' the next access builds new ones. Names and choices for prompts are queued on Ui.Inputs and
''' Ui.Answers before the click that asks for them, and what the editor says is checked in
''' Ui.Messages. Private handlers are reached with Ui.Raise, and Ui.Pump lets pending UI work run
''' before the assertions.
''' </summary>
Public Class EditorTests

    ''' <summary>Runs the body on the UI thread, then drops the editor so the next test gets a fresh one.</summary>
    Private Shared Sub Run(ByVal body As Action)
        Ui.Run(Sub()
            Global.Quiz.My.MyProject.Forms.Start = Nothing ' closed while the editor is open, as Edit / Make Sets leaves it
            Try
                body()
            Finally
                Global.Quiz.My.MyProject.Forms.Edit = Nothing
            End Try
        End Sub)
    End Sub

    ''' <summary>
    ''' Every set file lives in Sets.Folder.
    ''' </summary>
    Private Shared Function At(ByVal name As String) As String
        Return IO.Path.Combine(Sets.Folder, name)
    End Function

    Private Shared Function Ed() As Edit
        Return Global.Quiz.My.MyProject.Forms.Edit
    End Function

    ''' <summary>Opens the set file through File, Open Set.</summary>
    Private Shared Sub OpenSet(ByVal path As String)
        Ed.Show()
        ' The path is queued before the click so the open prompt receives it.
        Ui.Inputs.Enqueue(path)
        Ed.OpenSetToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>The first column of the query's rows, read from the set file.</summary>
    Private Shared Function Query(ByVal path As String, ByVal sql As String) As Object()
        ' A fresh connection per call reads what the editor has saved to disk, not its in-memory
        ' rows; it returns column 0 of each row in reader order, and an empty array when there are
        ' none.
        Dim values As New List(Of Object)
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & path), cmd As New Mono.Data.Sqlite.SqliteCommand(sql, c)
            c.Open()
            Using r = cmd.ExecuteReader()
                While r.Read()
             values.Add(r(0))
                End While
            End Using
        End Using
        Return values.ToArray()
    End Function

    Private Shared Sub MoveTo(ByVal question As String)
        ' Find gives the index of the first row whose question column matches; the short pump lets
        ' the bound controls and their handlers follow the move.
        Ed.QuestionsBindingSource.Position = Ed.QuestionsBindingSource.Find("question", question)
        Ui.Pump(50)
    End Sub

    ''' <summary>
    ''' An 8 by 8 bitmap saved as JPEG bytes, used as image data for a question.
    ''' </summary>
    Private Shared Function Jpeg() As Byte()
        Using b As New Drawing.Bitmap(8, 8), m As New MemoryStream()
            b.Save(m, Drawing.Imaging.ImageFormat.Jpeg)
            Return m.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' A minimal PCM WAV file: mono, 8000 Hz, 8 bits, so one second is 8000 bytes of 128, the 8-bit
    ''' midpoint, which is silence. The RIFF size 36+8000 is the 8044-byte total less the 8-byte
    ''' RIFF header.
    ''' </summary>
    Private Shared Function Wav() As Byte()
        Using m As New MemoryStream(), w As New BinaryWriter(m)
            w.Write("RIFF".ToCharArray()) : w.Write(36 + 8000) : w.Write("WAVEfmt ".ToCharArray())
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(8000) : w.Write(CShort(1)) : w.Write(CShort(8))
            w.Write("data".ToCharArray()) : w.Write(8000) : w.Write(Enumerable.Repeat(CByte(128), 8000).ToArray())
            Return m.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub NewSetChecksTheNameAndOpensAnEmptySet()
        Sets.Clear()
        Sets.Make("taken", ".qz")
        Sets.Make("drafted", ".qnp")
        Run(Sub()
            Ed.Show()
            Ed.NewSetToolStripMenuItem.PerformClick() ' an empty name does nothing
            Assert.Equal("", setopen)
            ' Each name is rejected in turn: a dot, 27 characters, a name matching taken.qz in
            ' another case, and one matching the draft drafted.qnp, so both published and draft
            ' names count as taken.
            For Each name In {"a.b", New String("x"c, 27), "Taken", "drafted"}
                Ui.Inputs.Enqueue(name)
            Next
            Dim bad = "\/&*^$£?><|:""'%,"
            For Each c In bad
                ' One name per invalid character, each placed between two letters.
                Ui.Inputs.Enqueue("a" & c & "b")
            Next
            Ui.Inputs.Enqueue("Fresh Set")
            ' The single click keeps asking until a name passes, using up the whole queue.
            Ed.NewSetToolStripMenuItem.PerformClick()
            Assert.Equal({"Enter new quiz set name, excluding file extension.", "Set name is too long, input another.",
                          "That set name is already in use, choose another set name!", "That set name is already in use, choose another set name!"}, Ui.Messages.Take(4))
            ' After the first four, the messages give one rejection per invalid character, in
            ' queue order.
            Assert.Equal(bad.Select(Function(c) "Set name contains the invalid character [ " & c & " ] input another name."), Ui.Messages.Skip(4))
            ' The name is stored lower-cased with the draft extension .qnp.
            Assert.Equal("fresh set.qnp", setopen)
            Assert.True(File.Exists(At("fresh set.qnp")))
            Assert.Equal(0, Ed.QuestionsDataGridView.RowCount)
            Ed.Close()

            Ed.Show()
            Dim template = At("blank set.qq")
            ' Without the blank set template a new set cannot be made; the Finally puts it back
            ' for later tests.
            File.Move(template, template & ".away")
            Try
                Ui.Inputs.Enqueue("other")
                Ed.NewSetToolStripMenuItem.PerformClick()
                Assert.Equal("A vital file has been deleted so a new set cannot be created. Repair or re-install Mega Quiz to resolve this.", Ui.Messages.Last)
                Assert.False(File.Exists(At("other.qnp")))
            Finally
                File.Move(template & ".away", template)
                Ed.Close()
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub OpenPublishedSetCloseAndDelete()
        Sets.Clear()
        Dim qz = Sets.Make("beta", ".qz", Sets.Q("Question", "Who?", "A", "B", "C", "1"))
        Dim qnp = At("beta.qnp")
        Run(Sub()
            ' Opening a published .qz set turns it into a .qnp draft: the .qz goes and the .qnp
            ' appears.
            OpenSet(qz)
            Assert.False(File.Exists(qz))
            Assert.True(File.Exists(qnp))
            Assert.Equal("beta.qnp", setopen)
            Assert.StartsWith("Quiz Editor - beta.qnp", Ed.Text)
            Assert.Equal(1, Ed.QuestionsDataGridView.RowCount)
            Ed.CloseSetToolStripMenuItem.PerformClick()
            Assert.Equal("", setopen)
            Assert.Equal("Mega Quiz Editor", Ed.Text)
            Assert.Equal(0, Ed.QuestionsDataGridView.RowCount)

            OpenSet(qnp)
            Assert.Equal(1, Ed.QuestionsDataGridView.RowCount)
            ' No keeps the file; Yes then deletes it and closes the set.
            Ui.Answers.Enqueue(DialogResult.No)
            Ed.DeleteSetToolStripMenuItem.PerformClick()
            Assert.True(File.Exists(qnp))
            Ui.Answers.Enqueue(DialogResult.Yes)
            Ed.DeleteSetToolStripMenuItem.PerformClick()
            Assert.Equal("Delete the set 'beta.qnp'?", Ui.Messages.Last)
            Assert.False(File.Exists(qnp))
            Assert.Equal("", setopen)
        End Sub)
    End Sub

    <Fact>
    Public Sub AddDeleteAndEditQuestionsAreSaved()
        Sets.Clear()
        Dim path = Sets.Make("gamma", ".qnp", Sets.Q("Question", "Old?", "A", "B", "C", "1"))
        Run(Sub()
            OpenSet(path)
            ' Adding a question writes a row to the file at once, making 2.
            Ed.BindingNavigatorAddNewItem.PerformClick()
            Assert.Equal(2, Query(path, "SELECT count(*) FROM questions")(0))
            ' The new row's seq is the largest in the file, and its type starts as Question.
            Dim added = CInt(CType(Ed.QuestionsBindingSource.Current, DataRowView)("seq"))
            Assert.Equal(added, CInt(Query(path, "SELECT max(seq) FROM questions")(0)))
            Assert.Equal("Question", Ed.TypeComboBox.Text)
            Ed.BindingNavigatorDeleteItem.PerformClick()
            Assert.Equal(1, Ed.QuestionsDataGridView.RowCount)

            MoveTo("Old?")
            ' Focus goes to each box before its text changes so the length line in Label1
            ' describes that box.
            Ed.QuestionTextBox.Focus()
            Ed.QuestionTextBox.Text = "New?"
            ' The question limit is 142, so "New?" leaves 142 - 4 = 138.
            Assert.Equal("Question Length 4  [138 remaining]", Ed.Label1.Text)
            Ed.Q1TextBox.Focus()
            Ed.Q1TextBox.Text = New String("a"c, 113)
            ' Answers allow 112, so 113 characters is 1 too many.
            Assert.Equal("Answer1 Length 113  [1 to many]", Ed.Label1.Text)
            Ed.Q1TextBox.Text = "Paris"
            Ed.AnswerComboBox.Focus()
            Ed.AnswerComboBox.Text = "7"
            ' Leaving the answer box with 7 shows the rule and puts focus back on it.
            Ed.ExplainTextBox.Focus()
            Assert.Equal("Incorrect answer number, choice is 1,2 or 3", Ui.Messages.Last)
            Assert.True(Ed.AnswerComboBox.Focused)
            Ed.AnswerComboBox.Text = "2"
            Ed.TypeComboBox.Focus()
            ' A Conundrum hides answer 2, sets the correct answer back to 1 from 2, and, as the
            ' saved row shows, empties answers 2 and 3.
            Ed.TypeComboBox.SelectedItem = "Conundrum"
            Assert.False(Ed.Q2TextBox.Visible)
            Assert.Equal("1", Ed.AnswerComboBox.Text)
            Assert.Equal("Next type the conundrum hint in the 'Question' field", Ed.Label2.Text)
            Ed.ExplainTextBox.Focus()
            Ed.ExplainTextBox.Text = "Because"
            Assert.Equal("Explain Length 7  [135 remaining]", Ed.Label1.Text)
            Ed.QuestionTextBox.Focus()
            Ed.Close()

            ' Closing the editor brings the start screen back, a new one since Run cleared the
            ' old.
            Assert.True(Global.Quiz.My.MyProject.Forms.Start.Visible)
            Assert.Equal({"Conundrum|New?|Paris|||1|Because"}, Query(path, "SELECT type||'|'||question||'|'||q1||'|'||q2||'|'||q3||'|'||answer||'|'||explain FROM questions"))

            OpenSet(path) ' a save that fails says so
            Ed.QuestionTextBox.Focus()
            Ed.QuestionTextBox.Text = "Lost?"
            ' Deleting the file before Close makes the save on close fail, which is reported.
            File.Delete(path)
            Ed.Close()
            Assert.StartsWith("An error has occured saving the set.", Ui.Messages.Last)
        End Sub)
    End Sub

    <Fact>
    Public Sub ProperCaseAnswerIdeasFindAndReload()
        Sets.Clear()
        Dim path = Sets.Make("delta", ".qnp", Sets.Q("Question", "what is it.", "paris.", "london", "rome", "1", Nothing, "capital. of france"),
                      Sets.Q("Question", "where", "rome", "oslo", "", "2"))
        Run(Sub()
            OpenSet(path)
            Dim grid = Ed.QuestionsDataGridView
            MoveTo("what is it.")
            ' Button4 fixes the current row: a capital first letter, and one after ". ", a final
            ' "." in the question becomes "?", and a final "." is dropped from answers.
            Ed.Button4.PerformClick()
            Assert.Equal({"What is it?", "Paris", "London", "Rome", "Capital. Of france"}, {"question", "q1", "q2", "q3", "explain"}.Select(Function(c) grid.CurrentRow.Cells(c).Value))
            Dim other = grid.Rows(Ed.QuestionsBindingSource.Find("question", "where"))
            ' Button5 does the same to rows other than the current one.
            Ed.Button5.PerformClick()
            Assert.Equal({"Where?", "Rome", "Oslo"}, {"question", "q1", "q2"}.Select(Function(c) other.Cells(c).Value))

            Ed.ToolStripButton1.PerformClick() ' hide and show the ideas again
            ' The ideas list is toggled, then toggled again only if hidden, so it ends shown
            ' whatever its first state.
            If Not Ed.ListBox2.Visible Then Ed.ToolStripButton1.PerformClick()
            ' The ideas are the set's answers, each once and sorted; Rome appears in both rows but
            ' is listed once.
            Assert.Equal({"London", "Oslo", "Paris", "Rome"}, Ed.ListBox2.Items.Cast(Of Object))
            MoveTo("Where?")
            Ed.ListBox2.SelectedItem = "London"
            ' The empty answer 3 becomes London, while answer 1 gets London after a space.
            Ed.CopyToAnswer3ToolStripMenuItem.PerformClick()
            Ed.CopyToAnswer1ToolStripMenuItem.PerformClick()
            Assert.Equal({"Rome London", "London"}, {Ed.Q1TextBox.Text, Ed.Q3TextBox.Text})
            Ed.MoveTextToExplainToolStripMenuItem.PerformClick()
            Assert.Equal({"", "Where?"}, {Ed.QuestionTextBox.Text, Ed.ExplainTextBox.Text})
            Ed.ToolStripMenuItem13.PerformClick() ' explanation back to the question
            Assert.Equal({"Where?", ""}, {Ed.QuestionTextBox.Text, Ed.ExplainTextBox.Text})

            Ed.ToolStripTextBox2.Focus()
            ' The find box filters the grid: "lond" now matches both rows, "oslo" one;
            ' ToolStripButton2 clears the filter.
            Ed.ToolStripTextBox2.Text = "lond"
            Assert.Equal(2, grid.RowCount)
            Ed.ToolStripTextBox2.Text = "oslo"
            Assert.Equal(1, grid.RowCount)
            Ed.ToolStripButton2.PerformClick()
            Assert.Equal(2, grid.RowCount)
            Ed.Close()
            Assert.Equal({"What is it?", "Where?"}, Query(path, "SELECT question FROM questions ORDER BY seq"))
            Assert.Equal("Rome London", Query(path, "SELECT q1 FROM questions WHERE question = 'Where?'")(0))
        End Sub)
    End Sub

    <Fact>
    Public Sub ValidationListsEachRuleAndGoesToTheQuestion()
        Sets.Clear()
        Dim l = Function(n As Integer) New String("x"c, n)
        ' Each row breaks its own rules; l(n) makes text one over the limits of 142 for question
        ' and explanation, 112 for answers and 30 for a conundrum answer, and the last row is all
        ' empty.
        Dim path = Sets.Make("eta", ".qnp",
            Sets.Q("Spell", "h", "w", "", "", "1"),
            Sets.Q("Spell", "hint", "word", "", "", "3", Wav()),
            Sets.Q("Sound", "s", "a", "b", "c", "1"),
            Sets.Q("Question", l(143), l(113), l(113), l(113), "1", Nothing, l(143)),
            Sets.Q("Question", "q", "a", "b", "c", "1", Jpeg()),
            Sets.Q("Picture", "p", "a", "b", "c", "2"),
            Sets.Q("Conundrum", "c", l(31), "", "", "2"),
            Sets.Q("", "", "", "", "", ""))
        Run(Sub()
            OpenSet(path)
            Ed.ValidateToolStripMenuItem.PerformClick()
            Assert.Equal("Set has errors, review the list on the right, click on error to locate question in set.", Ui.Messages.Last)
            Dim errors = Ed.ListBox4.Items.Cast(Of String).ToList()
            ' The label is the row's 1-based place in the set; & binds looser than +, so Find
            ' returning 3 gives "Q4. ".
            Dim at = Function(question As String) "Q" & Ed.QuestionsBindingSource.Find("question", question) + 1 & ". "
            Assert.Equal({
                at("hint") & "Spelling but correct answer# is not 1",
                at("h") & "Has Type Spell but no sound data",
                at("s") & "Has Type Sound but no sound data",
                at(l(143)) & "Question to long 143 (Max 142)", at(l(143)) & "Answer1 to long 113 (Max 112)",
                at(l(143)) & "Answer2 to long 113 (Max 112)", at(l(143)) & "Answer3 to long 113 (Max 112)",
                at(l(143)) & "Explanation to long 143 (Max 142)",
                at("q") & "Has binary data but wrong question type",
                at("p") & "Has Type Picture but no image data",
                at("c") & "Conundrum Answer to long 31 (Max 30)", at("c") & "Conundrum but correct answer# is not 1",
                at("") & "No Question", at("") & "No question type", at("") & "No answer 1", at("") & "No answer 2",
                at("") & "No answer 3", at("") & "Correct Answer# not 1,2 or 3",
                "1 more pictures required"}.OrderBy(Function(s) s), errors.OrderBy(Function(s) s))

            Dim target = errors.First(Function(s) s.EndsWith("Has Type Picture but no image data"))
            Ed.ListBox4.SelectedItem = target
            ' Clicking an error moves the editor to its question, here the Picture with no image.
            Ui.Raise(Ed.ListBox4, "OnClick", EventArgs.Empty)
            Ui.Pump(300)
            Assert.Equal("p", Ed.QuestionTextBox.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub CompactAfterValidationThenPublishAndPlay()
        Sets.Clear()
        Dim rows = Enumerable.Range(1, 6).Select(Function(i) Sets.Q("Question", "Q" & i & "?", "A", "B", "C", "2", Nothing, "Fact " & i)).ToList()
        rows.Add(Sets.Q("Picture", "Whose?", "A", "B", "C", "1", Jpeg()))
        ' Jumble is a plain question, so the set lacks the conundrum the last error asks for.
        rows.Add(Sets.Q("Question", "Jumble", "Word", "B", "C", "1"))
        Dim path = Sets.Make("zeta", ".qnp", rows.ToArray())
        ' The DELETE matches only the row just inserted, the one with a clip and no type.
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & path), cmd As New Mono.Data.Sqlite.SqliteCommand("INSERT INTO questions (clip) VALUES (zeroblob(100000)); DELETE FROM questions WHERE clip IS NOT NULL AND type IS NULL", c)
            c.Open()
            cmd.ExecuteNonQuery() ' leaves free pages that compacting removes
        End Using
        Run(Sub()
            OpenSet(path)
            Ed.ValidateToolStripMenuItem.PerformClick()
            Assert.Equal("1 more conundrums required", Ed.ListBox4.Items(Ed.ListBox4.Items.Count - 1))
            ' Compacting needs an error-free validation first, and publishing needs compacting
            ' too.
            Ed.CompressToolStripMenuItem.PerformClick()
            Assert.Equal("Validate the set without errors before compacting it.", Ui.Messages.Last)
            Ed.PublishToolStripMenuItem.PerformClick()
            Assert.Equal("Validate and compact the set before publishing it.", Ui.Messages.Last)
            Assert.False(Ed.compresseddone)

            MoveTo("Jumble")
            ' Making Jumble a Conundrum, answer Word with correct answer 1, clears the last error;
            ' moving to another row ends the edit before validating.
            Ed.TypeComboBox.SelectedItem = "Conundrum"
            MoveTo("Q1?")
            Ed.ValidateToolStripMenuItem.PerformClick()
            Assert.Equal({"No Errors"}, Ed.ListBox4.Items.Cast(Of String))
            Assert.Equal("Set has no errors, ready to compact and publish.", Ui.Messages.Last)
            Dim before = New FileInfo(path).Length
            Ed.CompressToolStripMenuItem.PerformClick()
            Assert.True(Ed.compresseddone)
            Assert.True(Ed.status_compress.Enabled)
            Assert.False(Ed.status_publish.Enabled)
            ' Compacting drops the free pages left by the 100000-byte blob, so the file shrinks by
            ' over 50000 bytes, and the title shows its size in KB, rounded.
            Assert.True(New FileInfo(path).Length < before - 50000)
            Assert.Equal("Quiz Editor - zeta.qnp    [" & Math.Round(New FileInfo(path).Length / 1024) & " KB]", Ed.Text)
            For Each question In {"Q2?", "Q3?"} ' looking through the explanations edits nothing
                MoveTo(question)
            Next
            ' Publishing renames the draft to zeta.qz and closes the set.
            Ed.PublishToolStripMenuItem.PerformClick()
            Assert.False(File.Exists(path))
            Assert.True(File.Exists(At("zeta.qz")))
            Assert.Equal("", setopen)
            Ed.Close()

            Dim s = Global.Quiz.My.MyProject.Forms.Start
            s.ListBox1.Items.Clear()
            s.ListBox1.Items.Add("Ann")
            ' Asking for 8 questions matches the 8 rows of the published set.
            s.TextBox6.Text = "8"
            s.ListBox2.SelectedItem = "zeta"
            s.Button6.PerformClick()
            Assert.Equal({"zeta"}, s.ListBox3.Items.Cast(Of Object))
            Assert.Equal("8 questions required 8 in selected sets", s.Label5.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub SetPropertiesAreSavedAndShownOnTheStartScreen()
        Sets.Clear()
        Dim path = Sets.Make("theta", ".qnp", Sets.Q("Question", "Who?", "A", "B", "C", "1"))
        Dim old = Sets.Make("iota", ".qnp", Sets.Q("Question", "Who?", "A", "B", "C", "1"))
        ' With authortable dropped, iota stands for a set with no properties.
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & old), cmd As New Mono.Data.Sqlite.SqliteCommand("DROP TABLE authortable", c)
            c.Open()
            cmd.ExecuteNonQuery()
        End Using
        Run(Sub()
            OpenSet(path)
            ' The test needs the properties form filled and closed before PerformClick returns;
            ' the timer does it once the form is visible, then stops.
            Dim fill As New Timer With {.Interval = 100}
            AddHandler fill.Tick, Sub()
                                      Dim p = Global.Quiz.My.MyProject.Forms.setproperties
                                      If Not p.Visible Then Exit Sub
                                      fill.Stop()
                                      p.AuthorTextBox.Text = "Ann"
                                      p.DatecreatedDateTimePicker.Value = New Date(2020, 5, 17)
                                      p.NotesRichTextBox.Text = "Capitals"
                                      p.Close()
                                  End Sub
            fill.Start()
            Ed.SetPropertiesToolStripMenuItem.PerformClick()
            Ed.Close()
            ' As a .qz the set is published and listed on the start screen.
            File.Move(path, At("theta.qz"))
            Dim s As New Start
            s.Show()
            s.ListBox2.SelectedItem = "theta"
            Dim r = s.ListBox2.GetItemRectangle(s.ListBox2.SelectedIndex)
            ' Moving the mouse over the selected item shows the set's author, creation date and
            ' notes as its tooltip.
            Ui.Raise(s.ListBox2, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, r.X + 2, r.Y + 2, 0))
            Assert.Equal("Author: Ann" & vbCrLf & "Created: 17/05/2020" & vbCrLf & "Capitals", s.ToolTip1.GetToolTip(s.ListBox2))
            s.Close()

            OpenSet(old)
            Ed.SetPropertiesToolStripMenuItem.PerformClick()
            Assert.Equal("Current set does not support set properties.", Ui.Messages.Last)
            Ed.Close()
        End Sub)
    End Sub

    <Fact>
    Public Sub PlayButtonPlaysTheClipOrSaysThereIsNone()
        Sets.Clear()
        Dim path = Sets.Make("kappa", ".qnp", Sets.Q("Sound", "Silent?", "A", "B", "C", "1"), Sets.Q("Spell", "Say", "word", "", "", "1", Wav()))
        Run(Sub()
            OpenSet(path)
            MoveTo("Silent?")
            ' Button2 shows for a Sound question even with no clip.
            Assert.True(Ed.Button2.Visible)
            Ed.Button2.PerformClick()
            Assert.Equal("No sound data present, use the 'Add Sound' button.", Ui.Messages.Last)
            MoveTo("Say")
            ' Cleared so the empty list proves the Spell clip played without any message.
            Ui.Messages.Clear()
            Ed.Button2.PerformClick()
            Assert.Empty(Ui.Messages)
        End Sub)
    End Sub

End Class

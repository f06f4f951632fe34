''' <summary>The quiz screen, started the way Start's Play starts it.</summary>
Public Class QuizTests
    ''' <summary>
    ''' The property is read on every use rather than cached, so after a form is set to Nothing the
    ''' next read builds a new default instance.
    ''' </summary>
    Private Shared ReadOnly Property Forms As Global.Quiz.My.MyProject.MyForms
        Get
            Return Global.Quiz.My.MyProject.Forms ' one set of default forms per thread: the UI thread's
        End Get
    End Property

    ''' <summary>Makes set "T" of the rows, lists the players, sets the mode and presses Play.</summary>
    Private Function Play(ByVal players As String(), ByVal perPlayer As Integer, ByVal together As Boolean, ByVal clockSecs As Integer, ParamArray ByVal rows As Object()()) As quizmain
        ' Clearing these default forms means Play works with new Start and quizmain windows, not
        ' ones an earlier test left behind.
        Forms.quizmain = Nothing
        Forms.Start = Nothing
        Sets.Clear()
        Sets.Make("T", ".qz", rows)
        Dim f = Forms.Start
        f.Show()
        ' Names are entered in lowercase, and the quiz shows them in proper case, so ann becomes
        ' Ann.
        For Each p In players
            f.TextBox5.Text = p
            f.Button4.PerformClick()
        Next
        f.Button3.PerformClick()
        f.TextBox6.Text = CStr(perPlayer)
        ' The two mode boxes are set opposite each other, so exactly one of them is checked.
        f.playmodeFFF.Checked = together
        f.playmodeALT.Checked = Not together
        ' A clock time of 0 turns the clock off, and any positive number of seconds turns it on.
        f.AgainstClock.Checked = clockSecs > 0
        f.clocktime.Text = CStr(clockSecs)
        f.Button2.PerformClick()
        ' Pumping messages for 300 ms lets the quiz finish starting before quizmain is read.
        Ui.Pump(300)
        Return Forms.quizmain
    End Function

    Private Shared Sub Key(ByVal q As quizmain, ByVal k As Keys)
        Raise(q, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    ''' <summary>The option holding the right (or a wrong) answer to the current question.</summary>
    Private Shared Function Pick(ByVal q As quizmain, ByVal right As Boolean) As RadioButton
        ' Column 6 holds the right option's number, 1 to 3. Its index is n - 1, while n Mod 3
        ' always gives a different index: 1 gives 1, 2 gives 2 and 3 gives 0. For example, with
        ' answer 3 the right option is RadioButton3 and the wrong one is RadioButton1.
        Dim n = CInt(RandQuestions(6, CurrentQ))
        Return {q.RadioButton1, q.RadioButton2, q.RadioButton3}(If(right, n - 1, n Mod 3))
    End Function

    Private Shared Function Active(ByVal q As quizmain) As Boolean
        ' This is true only while the question's BASS stream reports that it is playing, so it
        ' reads false once the clip has ended or stopped.
        Return Un4seen.Bass.Bass.BASS_ChannelIsActive(q.BassStreamDbSound) = Un4seen.Bass.BASSActive.BASS_ACTIVE_PLAYING
    End Function

    Private Shared Sub Quit(ByVal q As quizmain)
        ' Quitting asks a yes/no question. Yes ends a running quiz, and once quizfinished is set,
        ' No declines the show-results question, so either way the window can close.
        Ui.Answers.Enqueue(If(quizfinished, DialogResult.No, DialogResult.Yes))
        q.Button1.PerformClick()
    End Sub

    ''' <summary>
    ''' Messages are pumped every 20 ms so the form's timers can fire. The final assert checks the
    ''' condition again, so a condition met just at the deadline still passes.
    ''' </summary>
    Private Shared Sub WaitFor(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 5)
        Dim until = DateTime.Now.AddSeconds(seconds)
        Do Until done() OrElse DateTime.Now > until
            Ui.Pump(20)
        Loop
        Assert.True(done(), "timed out")
    End Sub

    ''' <summary>A short silent 8 kHz mono WAV clip.</summary>
    Private Shared Function Wav(ByVal seconds As Double) As Byte()
        ' The data size is the sample count times 2 bytes per 16-bit mono sample. For 0.5 s that
        ' is 4000 samples, or 8000 bytes.
        Dim data = CInt(8000 * seconds) * 2
        Using m As New MemoryStream, w As New BinaryWriter(m)
            ' The RIFF size is 36 plus the data, because the header after this field is 36 bytes:
            ' WAVE, the 24-byte fmt chunk and the 8-byte data header.
            w.Write("RIFF".ToCharArray) : w.Write(36 + data) : w.Write("WAVEfmt ".ToCharArray)
            ' The fmt chunk is 16 bytes: PCM format 1, one channel, 8000 Hz, 16000 bytes per
            ' second, block align 2 and 16 bits per sample.
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(16000) : w.Write(CShort(2)) : w.Write(CShort(16))
            ' The samples are all zero, so the clip is silent.
            w.Write("data".ToCharArray) : w.Write(data) : w.Write(New Byte(data - 1) {})
            Return m.ToArray()
        End Using
    End Function

    Private Shared Function Png() As Byte()
        ' A 7 x 5 size lets PictureQuestionEnlarges tell this picture apart by its size.
        Using b As New Drawing.Bitmap(7, 5), m As New MemoryStream
            b.Save(m, Drawing.Imaging.ImageFormat.Png)
            Return m.ToArray()
        End Using
    End Function

    ''' <summary>Runs the action and returns the results dialog it shows: its title, then its lines.</summary>
    Private Shared Function Results(ByVal action As Action) As String()
        Dim w = Forms.winners
        Dim seen As String() = Nothing
        ' The handler copies the title and list only the first time the window shows. It then
        ' queues Close with BeginInvoke, so the window closes after the handler returns and action
        ' can finish. If the window never shows, Nothing is returned.
        Dim look As EventHandler = Sub()
                                       If Not w.Visible OrElse seen IsNot Nothing Then Return
                                       seen = {w.Text}.Concat(w.ListBox1.Items.Cast(Of String)).ToArray()
                                       w.BeginInvoke(New Action(AddressOf w.Close))
                                   End Sub
        AddHandler w.VisibleChanged, look
        action()
        ' The handler is removed so a later Results call cannot fill this array.
        RemoveHandler w.VisibleChanged, look
        Return seen
    End Function

    <Fact>
    Public Sub SoundQuestionPlaysItsClip()
        Ui.Run(Sub()
            Dim q = Play({"ann"}, 1, False, 0, Sets.Q("Sound", "Which tune?", "a", "b", "c", "2", Wav(0.5)))
            q.Button2.PerformClick()
            Assert.Equal("T - Music Question.", q.Label2.Text)
            ' The length BASS reads back, in seconds, matches the 0.5 s clip to two decimal
            ' places.
            Assert.Equal(0.5, Un4seen.Bass.Bass.BASS_ChannelBytes2Seconds(q.BassStreamDbSound, Un4seen.Bass.Bass.BASS_ChannelGetLength(q.BassStreamDbSound)), 2)
            Assert.True(Active(q))
            ' The silent clip must stop on its own within WaitFor's 5 seconds.
            WaitFor(Function() Not Active(q))
            Quit(q)
        End Sub)
    End Sub

    <Fact>
    Public Sub ConundrumIsJumbledAndTimed()
        Ui.Run(Sub()
            Dim q = Play({"ann"}, 2, False, 0, Sets.Q("Conundrum", "Landmark?", "Big Ben", "", "", "1"), Sets.Q("Conundrum", "City?", "Rome", "", "", "1"))
            q.Button2.PerformClick()
            ' Column 3 holds the answer. Letters are sorted within each word, so only the letter
            ' order inside a word may differ, for example BIG becomes BGI.
            Dim answer = RandQuestions(3, CurrentQ).ToUpper()
            Dim sorted = Function(t As String) String.Join(" ", t.Split(" "c).Select(Function(w) New String(w.OrderBy(Function(ch) ch).ToArray())))
            Assert.Equal(sorted(answer), sorted(q.conundrumtext.Text))
            WaitFor(Function() q.Clock1.Running)
            Assert.True(q.Clock1.SmallMarkers(0).Visible)
            Assert.False(q.Clock1.SmallMarkers(2).Visible)
            WaitFor(Function() q.Clock1.SmallMarkers(1).Visible)
            ' A right answer typed in lower case still scores 4 and stops the clock.
            q.TextBox1.Text = answer.ToLower()
            q.Button2.PerformClick()
            Assert.Equal(4, qpoints)
            Assert.False(q.Clock1.Running)
            ' After 30 seconds the answer goes in as it stands.
            q.Button2.PerformClick()
            WaitFor(Function() q.Clock1.Running)
            ' Setting mysecs to 29 leaves about one second, so the test does not wait out the full
            ' time.
            q.mysecs = 29
            WaitFor(Function() q.Button2.Text = "Results")
            ' The empty box counts as wrong, and the message shows the second question's answer in
            ' capitals.
            Assert.Equal("Wrong, the answer was " & RandQuestions(3, 1).ToUpper(), q.Label3.Text)
            ' Team(1, 0) holds the first player's score as text, still 4 from the first question.
            Assert.Equal("4", Team(1, 0))
            Quit(q)
        End Sub)
    End Sub

    <Fact>
    Public Sub SpellPlaysOffersReplayAndChecksTheWord()
        Ui.Run(Sub()
            Dim q = Play({"ann"}, 1, False, 0, Sets.Q("Spell", "Spell it", "Necessary", "", "", "1", Wav(0.4)))
            q.Button2.PerformClick()
            Assert.True(Active(q))
            ' The replay button stays hidden until the clip has finished.
            Assert.False(q.playagain.Visible)
            WaitFor(Function() q.playagain.Visible)
            Assert.True(q.Clock1.Running)
            q.playagain.PerformClick()
            Assert.True(Active(q))
            q.TextBox1.Text = "n"
            Key(q, Keys.ShiftKey) ' a capital letter next, not the answer
            Assert.Equal("Answer", q.Button2.Text)
            q.TextBox1.Text = "nECESSARY"
            ' Enter in the text box submits. The mixed-case nECESSARY still scores 4, and the word
            ' is then shown in capitals.
            Raise(q.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal(4, qpoints)
            Assert.Equal("NECESSARY", q.conundrumtext.Text)
            Quit(q)
        End Sub)
    End Sub

    <Fact>
    Public Sub EndRanksOffersResultsAndPlaysAnotherRound()
        Ui.Run(Sub()
            Dim rows = Enumerable.Range(1, 3).Select(Function(i) Sets.Q("Question", "Q" & i, "a", "b", "c", "1")).ToArray()
            Dim q = Play({"ann", "bob", "cat"}, 1, False, 0, rows)
            ' Answering No to the end-quiz question keeps the quiz going, and that is the only
            ' message so far.
            Ui.Answers.Enqueue(DialogResult.No)
            q.Button1.PerformClick()
            Assert.Equal({"Are you sure you wish to end the quiz?"}, Ui.Messages)
            ' One question each in turn: Ann and Bob answer right and Cat answers wrong.
            For Each ok In {True, True, False}
                q.Button2.PerformClick()
                Pick(q, ok).PerformClick()
                q.Button2.PerformClick()
            Next
            Assert.Equal("End of Quiz - Press Results", q.Label1.Text)
            Ui.Answers.Enqueue(DialogResult.Yes)
            ' Answering Yes to the show-results question opens the results window, which Results
            ' captures and closes.
            Dim seen = Results(AddressOf q.Button1.PerformClick)
            Assert.Equal("Show the results before exiting?", Ui.Messages(1))
            Assert.Equal("Mega Quiz Results [Out of a maximum of 4 points]", seen(0))
            ' Ann and Bob tie on 4, and either may be listed first, with the second marked Joint
            ' 1st. Cat is then 2nd, not 3rd.
            Assert.Matches("^1st (Ann|Bob) with 4 points\. 100%$", seen(1))
            Assert.Matches("^Joint 1st (Ann|Bob) with 4 points\. 100%$", seen(2))
            Assert.Equal("2nd Cat with 0 points.", seen(3))
            Assert.True(q.Visible)
            ' Button2 shows the same results again without closing the quiz.
            Assert.Equal(seen, Results(AddressOf q.Button2.PerformClick))
            ' Button4 closes the quiz with no further message and refills Start's list with the
            ' proper-case names.
            q.Button4.PerformClick()
            Assert.Equal(2, Ui.Messages.Count)
            Assert.True(q.IsDisposed)
            Assert.Equal(New Object() {"Ann", "Bob", "Cat"}, Forms.Start.ListBox1.Items.Cast(Of Object).ToArray())
        End Sub)
    End Sub

    <Fact>
    Public Sub RanksInPlayTogetherCountEveryPlayersQuestionsAndBonuses()
        Ui.Run(Sub()
            Dim rows = Enumerable.Range(1, 4).Select(Function(i) Sets.Q("Question", "Q" & i, "a", "b", "c", "1")).ToArray()
            Dim q = Play({"ann", "bob", "cat", "dan"}, 1, True, 0, rows)
            ' With four players the keys run F1, F5, F9, F12 from ann to dan. Ann answers two
            ' right, Bob one right and Dan one wrong, which gives 8, 4, 0 and -4. Against 28, 8
            ' rounds to 29% and 4 to 14%, and scores of 0 or less get no percentage.
            For Each turn In {(Keys.F1, True), (Keys.F1, True), (Keys.F5, True), (Keys.F12, False)}
                q.Button2.PerformClick()
                Key(q, turn.Item1)
                Pick(q, turn.Item2).PerformClick()
                q.Button2.PerformClick()
            Next
            Dim seen = Results(AddressOf q.Button2.PerformClick)
            Assert.Equal({"Mega Quiz Results [Out of a maximum of 28 points]", "1st Ann with 8 points. 29%", "2nd Bob with 4 points. 14%", "3rd Cat with 0 points.", "4th Dan with -4 points."}, seen)
            Quit(q)
        End Sub)
    End Sub

    <Fact>
    Public Sub TakeTurns()
        Ui.Run(Sub()
            Dim q = Play({"ann", "bob"}, 2, False, 0,
                         Sets.Q("Question", "Q1?", "a1", "b1", "c1", "1"), Sets.Q("Question", "Q2?", "a2", "b2", "c2", "2"),
                         Sets.Q("Question", "Q3?", "a3", "b3", "c3", "3"), Sets.Q("Question", "Q4?", "a4", "b4", "c4", "1"))
            Assert.Equal("Ann's turn.", q.Label1.Text)
            q.Button2.PerformClick()
            Assert.Equal(RandQuestions(2, 0), q.Label3.Text)
            ' Columns 2 to 5 are the question and then the three options in order.
            Assert.Equal({RandQuestions(3, 0), RandQuestions(4, 0), RandQuestions(5, 0)}, {q.RadioButton1.Text, q.RadioButton2.Text, q.RadioButton3.Text})
            q.Button2.PerformClick()
            ' Answering with nothing chosen gives a warning and leaves the button as Answer.
            Assert.Contains("Ann has not selected an answer!", Ui.Messages)
            Assert.Equal("Answer", q.Button2.Text)
            ' Keys 1-3 choose, Shift submits.
            Dim right = Pick(q, True)
            ' The first character of the answer number is sent as a key press, so '1' checks
            ' option 1.
            Raise(q, "OnKeyPress", New KeyPressEventArgs(RandQuestions(6, 0)(0)))
            Assert.True(right.Checked)
            Key(q, Keys.ShiftKey)
            ' After answering, the right option turns red.
            Assert.Equal(Drawing.Color.Red, right.ForeColor)
            Assert.Equal("4", Team(1, 0))
            Assert.Equal("Bob, your turn next, click Next Question.", q.Label1.Text)
            q.Button2.PerformClick()
            Assert.Equal("Bob's turn.", q.Label1.Text)
            Dim wrong = Pick(q, False)
            right = Pick(q, True)
            wrong.PerformClick()
            q.Button2.PerformClick()
            Assert.Equal(Drawing.Color.Red, right.ForeColor)
            ' The wrong choice turns dark blue. A wrong answer when taking turns scores 0, not the
            ' -4 of play-together.
            Assert.Equal(Drawing.Color.DarkBlue, wrong.ForeColor)
            Assert.Equal("0", Team(1, 1))
            Assert.Equal("Ann, your turn next, click Next Question.", q.Label1.Text)
            Quit(q)
        End Sub)
    End Sub

    <Fact>
    Public Sub PlayTogether()
        ' These are the key sets for 2, 3 and 4 players, given to the players in the order of
        ' names.
        Dim buzz = {New Keys() {Keys.F1, Keys.F12}, New Keys() {Keys.F1, Keys.F7, Keys.F12}, New Keys() {Keys.F1, Keys.F5, Keys.F9, Keys.F12}}
        Dim names = {"ann", "bob", "cat", "dan"}
        Ui.Run(Sub()
            For Each k In buzz
                Dim rows = Enumerable.Range(1, 8).Select(Function(i) Sets.Q("Question", "Q" & i, "a", "b", "c", "2")).ToArray()
                Dim q = Play(names.Take(k.Length).ToArray(), 2, True, 0, rows)
                Dim list = String.Join(vbCrLf, k.Select(Function(key, i) StrConv(names(i), VbStrConv.ProperCase) & " [" & key.ToString() & "]"))
                ' The start message lists each proper-case name with its key, one per line.
                Assert.Contains(Ui.Messages, Function(m) m.EndsWith("Players, press these keys to answer:" & vbCrLf & list))
                q.Button2.PerformClick()
                ' In play-together Button2 stays hidden until a player buzzes.
                Assert.False(q.Button2.Visible)
                ' Skip moves on without scoring anyone.
                q.skip.PerformClick()
                Assert.Equal("No points scored.", q.Label2.Text)
                ' Skip moves CurrentQ from 0 to 1.
                Assert.Equal(1, CurrentQ)
                For p = 0 To k.Length - 1
                    q.Button2.PerformClick()
                    Key(q, k(p))
                    Dim buzzer = {q.player1buzzer, q.player2buzzer, q.player3buzzer, q.player4buzzer}(p)
                    Assert.Equal(Drawing.Color.Orange, buzzer.BackColor)
                    Assert.Equal(p, PlayerAnswering)
                    ' A second player's key while someone is answering is ignored, so
                    ' PlayerAnswering stays p.
                    Key(q, k((p + 1) Mod k.Length))
                    Assert.Equal(p, PlayerAnswering)
                    Pick(q, False).PerformClick()
                    q.Button2.PerformClick()
                    ' A wrong answer after buzzing costs 4.
                    Assert.Equal("-4", Team(1, p))
                Next
                Quit(q)
            Next
        End Sub)
    End Sub

    <Fact>
    Public Sub AgainstTheClock()
        Ui.Run(Sub()
            Dim rows = Enumerable.Range(1, 3).Select(Function(i) Sets.Q("Question", "Q" & i, "a", "b", "c", "3")).ToArray()
            ' This is a 10-second clock with three questions, each answered by option 3.
            Dim q = Play({"ann"}, 3, False, 10, rows)
            ' Answered at once: 4 points.
            q.Button2.PerformClick()
            ' The bar's Maximum reaching 100 shows the clock has been set up, and its value starts
            ' near full and counts down.
            WaitFor(Function() q.SmoothProgressBar1.Maximum = 100)
            Assert.True(q.SmoothProgressBar1.Visible)
            Assert.InRange(q.SmoothProgressBar1.Value, 95, 99)
            Pick(q, True).PerformClick()
            q.Button2.PerformClick()
            Assert.Equal(4, qpoints)
            ' Answered with two tenths of a second left: still 1 point.
            q.Button2.PerformClick()
            Ui.Pump(150)
            ' Moving clockcount ahead skips the wait, and the bar then falls to 2 or below before
            ' the pick.
            q.clockcount = 97
            WaitFor(Function() q.SmoothProgressBar1.Value <= 2)
            Pick(q, True).PerformClick()
            q.Button2.PerformClick()
            Assert.Equal(1, qpoints)
            ' The total of 5 is 4 plus 1.
            Assert.Equal("5", Team(1, 0))
            ' Running out scores nothing and moves on.
            q.Button2.PerformClick()
            q.clockcount = 98
            ' The pick comes after clockcount is set to 98, and time runs out before any Answer
            ' click, so the question scores 0 and the quiz moves on to Results.
            Pick(q, True).PerformClick()
            WaitFor(Function() q.Button2.Text = "Results")
            Assert.Equal(0, qpoints)
            Assert.Equal("5", Team(1, 0))
            Quit(q)
        End Sub)
    End Sub

    <Fact>
    Public Sub PictureQuestionEnlarges()
        Ui.Run(Sub()
            Dim q = Play({"ann"}, 1, False, 0, Sets.Q("Picture", "Whose face?", "a", "b", "c", "1", Png()))
            q.Button2.PerformClick()
            Assert.True(q.PictureBox1.Visible)
            ' The 7 x 5 size shows that the stored PNG itself is displayed.
            Assert.Equal(New Drawing.Size(7, 5), q.PictureBox1.Image.Size)
            Dim ep = Forms.EnlargePic
            Dim seen As Drawing.Image = Nothing, title = ""
            ' EnlargePic's Shown handler grabs the window's image and title and closes it with
            ' BeginInvoke, so the click on the picture can return.
            AddHandler ep.Shown, Sub()
                                     seen = ep.PictureBox1.Image
                                     title = ep.Text
                                     ep.BeginInvoke(New Action(AddressOf ep.Close))
                                 End Sub
            Raise(q.PictureBox1, "OnClick", EventArgs.Empty)
            ' It is the same image object, not a copy, and the title is the question text.
            Assert.Same(q.PictureBox1.Image, seen)
            Assert.Equal("Whose face?", title)
            Quit(q)
        End Sub)
    End Sub

    <Fact>
    Public Sub FaultyClipOrPictureOffersSkip()
        Ui.Run(Sub()
            For Each type In {"Picture", "Sound", "Spell"}
                ' Picture gets three bytes that are not an image, while Sound and Spell get no
                ' clip at all.
                Dim q = Play({"ann"}, 1, False, 0, Sets.Q(type, "Broken?", "a", "b", "c", "1", If(type = "Picture", New Byte() {1, 2, 3}, Nothing)))
                q.Button2.PerformClick()
                ' The error message names set T and the question text.
                Assert.Contains(Ui.Messages, Function(m) m.StartsWith("Error opening") AndAlso m.EndsWith("from question set T" & vbCrLf & "Broken?"))
                Assert.True(q.skip.Visible)
                Assert.False(q.Button2.Visible)
                q.skip.PerformClick()
                ' With the only question skipped, Button2 offers Results and is enabled.
                Assert.Equal("Results", q.Button2.Text)
                Assert.True(q.Button2.Enabled)
                Quit(q)
            Next
        End Sub)
    End Sub

End Class

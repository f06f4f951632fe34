''' <summary>
''' The bonus rounds on sets made here: the slide puzzle (bonus) and the hangman game (bonus2). Keys
''' and mouse reach the forms' private handlers by reflection.
''' </summary>
Public Class BonusTests
    ''' <summary>
    ''' Only non-public instance members match these flags, which is where the forms keep their
    ''' event handlers.
    ''' </summary>
    Private Const Hidden = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>
    ''' The name must be a non-public instance method of target's own type; if GetMethod finds
    ''' nothing it returns Nothing and the call fails, and several overloads of the name raise an
    ''' ambiguous match.
    ''' </summary>
    Private Shared Function Invoke(ByVal target As Object, ByVal name As String, ParamArray ByVal args As Object()) As Object
        Return target.GetType().GetMethod(name, Hidden).Invoke(target, args)
    End Function

    ''' <summary>Loads the sets as Play does for one player, Ann, taking turns with 4 points so far.</summary>
    Private Shared Sub LoadSets(ParamArray ByVal names As String())
        Dim s = Global.Quiz.My.MyProject.Forms.Start
        s.ListBox1.Items.Clear()
        s.ListBox1.Items.Add("Ann")
        s.ListBox3.Items.Clear()
        s.ListBox3.Items.AddRange(names)
        s.TextBox6.Text = "1"
        ' ReDim without Preserve gives fresh 9 by 10001 arrays, so nothing loaded by an earlier
        ' test remains.
        ReDim Questions(8, 10000)
        ReDim RandQuestions(8, 10000)
        ' LoadQuestions is private to Start, hence the reflection call; it runs after the list
        ' boxes are filled.
        Invoke(s, "LoadQuestions")
        ReDim Team(2, 0)
        Team(0, 0) = "Ann"
        PLAYMODE = "ALT"
        CurrentTeam = 0
        ' Every test judges the bonus from this base: a 3x3 puzzle adds 4 to reach 8, a hangman
        ' win of 12 reaches 16, and a loss leaves 4.
        qpoints = 4
        Global.Quiz.My.MyProject.Forms.quizmain.App = GetType(Global.Quiz.bonus).Assembly ' as quizmain's Load does, for its sounds
    End Sub

    ''' <summary>
    ''' Pumps messages in 50 ms steps until done is true or 20 seconds pass; it never fails by
    ''' itself, so a timeout shows up in the assertion that follows.
    ''' </summary>
    Private Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim until = DateTime.Now.AddSeconds(20)
        Do Until done() OrElse DateTime.Now > until
            Ui.Pump(50)
        Loop
    End Sub

    ''' <summary>
    ''' A 150 by 120 solid orange bitmap saved as PNG bytes, the image of the Picture question.
    ''' </summary>
    Private Shared Function Png() As Byte()
        Using b As New System.Drawing.Bitmap(150, 120), m As New MemoryStream
            Using g = System.Drawing.Graphics.FromImage(b)
                g.Clear(System.Drawing.Color.Orange)
            End Using
            b.Save(m, System.Drawing.Imaging.ImageFormat.Png)
            Return m.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Pics holds a Picture question and a plain one, Words a Conundrum (clue Fruit, answer Green
    ''' Apple) and a plain one: four questions in all, two of them usable by the bonus rounds.
    ''' </summary>
    Private Shared Sub MakeSets()
        Sets.Clear()
        Sets.Make("Pics", ".qz", Sets.Q("Picture", "What?", "Grid", "B", "C", "1", Png()), Sets.Q("Question", "Who?", "A", "B", "C", "1"))
        Sets.Make("Words", ".qz", Sets.Q("Conundrum", "Fruit", "Green Apple", "", "", "1"), Sets.Q("Question", "Why?", "A", "B", "C", "1"))
    End Sub

    ' ---- slide puzzle ----

    ''' <summary>Shows the puzzle, picks 3x3 by key 1, starts, and waits (shortened) until the shuffle ends.</summary>
    Private Shared Function Shuffled() As Global.Quiz.bonus
        LoadSets("Pics", "Words")
        Dim b = Global.Quiz.My.MyProject.Forms.bonus
        b.Show()
        ' Pic being set shows the form has loaded the picture for the puzzle.
        WaitFor(Function() b.Pic IsNot Nothing)
        Invoke(b, "bonus_KeyPress", b, New KeyPressEventArgs("1"c))
        b.Button1.PerformClick()
        Assert.StartsWith("Memorise Picture", b.Label1.Text)
        ' A count of 1 ends the memorising countdown almost at once.
        b.countdowncnt = 1
        ' okay2start turns true once the shuffle is over and play may begin.
        WaitFor(Function() b.okay2start)
        Assert.True(b.Timer1.Enabled)
        Return b
    End Function

    Private Shared Function Panel(ByVal b As Global.Quiz.bonus) As Control
        Return b.Controls("tilesPanel")
    End Function

    ''' <summary>The tiles' indexes by cell, row-major; "8" is the hidden tile, the blank.</summary>
    Private Shared Function Layout(ByVal b As Global.Quiz.bonus) As String
        ' Tiles sit on a 64-pixel grid, so a tile at Left 128, Top 64 is in cell 1*3+2 = 5 and
        ' writes the digit of its tIndex there.
        Dim s(8) As Char
        For Each t As Global.Quiz.slidePuzzle.ctlTile In Panel(b).Controls
            s((t.Top \ 64) * 3 + t.Left \ 64) = ChrW(48 + t.tIndex)
        Next
        Return New String(s)
    End Function

    ''' <summary>The cells to slide into the blank, in order, that solve a 3x3 layout (breadth-first).</summary>
    Private Shared Function Solve(ByVal start As String) As List(Of Integer)
        ' Breadth-first search over layouts: from maps each layout reached to the one it came from
        ' (start to Nothing) and doubles as the visited set; start must be solvable, since an
        ' empty queue makes Dequeue throw.
        Dim from As New Dictionary(Of String, String) From {{start, Nothing}}
        Dim q As New Queue(Of String)
        q.Enqueue(start)
        Do Until from.ContainsKey("012345678")
            Dim s = q.Dequeue(), e = s.IndexOf("8"c)
            ' The blank's neighbours: above, below, left unless in column 0, right unless in
            ' column 2; -1 marks an off-grid side. For e = 3 the candidates are 0, 6, -1 and 4.
            For Each c In {e - 3, e + 3, If(e Mod 3 > 0, e - 1, -1), If(e Mod 3 < 2, e + 1, -1)}
                If c < 0 OrElse c > 8 Then Continue For
                ' The tile in cell c moves into the blank, and the blank moves to c.
                Dim a = s.ToCharArray()
                a(e) = a(c)
                a(c) = "8"c
                Dim t As New String(a)
                If Not from.ContainsKey(t) Then from(t) = s : q.Enqueue(t)
            Next
        Loop
        ' Walking back from the solved layout, the blank's cell in each layout is the cell clicked
        ' to reach it; inserting at the front puts the moves in playing order, and a solved start
        ' gives no moves.
        Dim moves As New List(Of Integer), k = "012345678"
        Do Until k = start
            moves.Insert(0, k.IndexOf("8"c))
            k = from(k)
        Loop
        Return moves
    End Function

    Private Shared Sub Click(ByVal b As Global.Quiz.bonus, ByVal cell As Integer)
        ' Picks the tile under a point near the cell's middle, e.g. cell 5 gives (158, 94), then
        ' raises its mouse-down at a point inside the tile.
        Dim t = Panel(b).GetChildAtPoint(New System.Drawing.Point((cell Mod 3) * 64 + 30, (cell \ 3) * 64 + 30))
        Ui.Raise(t, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 30, 30, 0))
    End Sub

    <Fact>
    Public Sub SlidePuzzleSolvedInTimeByKeysAndClicksAddsItsPoints()
        MakeSets()
        Ui.Run(Sub()
                   Dim b = Shuffled()
                   ' Of the four loaded questions the puzzle took the Picture one, leaving three,
                   ' none with type Picture in row 1.
                   Assert.Equal(3, AllQuestions.GetLength(1))
                   Assert.DoesNotContain("Picture", Enumerable.Range(0, 3).Select(Function(i) CStr(AllQuestions(1, i))))
                   Assert.Equal(New System.Drawing.Size(62, 62), CType(Panel(b).Controls(0), PictureBox).Image.Size)
                   Dim moves = Solve(Layout(b))
                   For i = 0 To moves.Count - 1
                       ' Odd moves are clicks and even moves keys, so both ways of moving are
                       ' tried.
                       If i Mod 2 = 1 Then Click(b, moves(i)) : Continue For
                       Dim blank = Layout(b).IndexOf("8"c)
                       ' A key names the way the tile slides: the tile right of the blank goes
                       ' Left, left of it Right, below it Up, above it Down. With the blank at 4,
                       ' move 7 gives Up.
                       Dim key = If(moves(i) = blank + 1, Keys.Left, If(moves(i) = blank - 1, Keys.Right, If(moves(i) > blank, Keys.Up, Keys.Down)))
                       Invoke(b, "bonus_KeyDown", b, New KeyEventArgs(key))
                   Next
                   Assert.Equal("012345678", Layout(b))
                   Assert.Equal(8, qpoints)
                   Assert.Equal("Congratulations!" & vbCrLf & "You have earned an extra 4 points.", b.Label1.Text)
                   ' On success the timer stops and every tile, including the hidden one, is
                   ' shown.
                   Assert.False(b.Timer1.Enabled)
                   Assert.All(Panel(b).Controls.Cast(Of Control), Sub(t) Assert.True(t.Visible))
                   b.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SlidePuzzleDifficultiesSetGridPointsAndTime()
        MakeSets()
        Ui.Run(Sub()
                   LoadSets("Pics")
                   Dim b = Global.Quiz.My.MyProject.Forms.bonus
                   b.Show()
                   WaitFor(Function() b.Pic IsNot Nothing)
                   ' No difficulty picked yet, so Start only asks for one.
                   b.Button1.PerformClick()
                   Assert.Contains("Select Difficulty!", Ui.Messages)
                   ' Keys 1 to 3 give 3x3, 4x4 and 5x5 grids; key 1 comes last so the form ends on
                   ' the easiest setting.
                   For Each c In {New With {.Key = "2"c, .Tiles = 16, .Points = 8, .Time = 120},
                                  New With {.Key = "3"c, .Tiles = 25, .Points = 12, .Time = 180},
                                  New With {.Key = "1"c, .Tiles = 9, .Points = 4, .Time = 90}}
                       Invoke(b, "bonus_KeyPress", b, New KeyPressEventArgs(c.Key))
                       Assert.Equal(c.Tiles, Panel(b).Controls.Count)
                       Assert.Equal(c.Points, bonuspoints)
                       Assert.Equal(c.Time, b.timeallowed)
                   Next
                   ' RadioButton2 picks the same 4x4 grid and 8 points as key 2.
                   b.RadioButton2.Checked = True
                   Assert.Equal(16, Panel(b).Controls.Count)
                   Assert.Equal(8, bonuspoints)
                   b.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SlidePuzzleClickSlidesTheRowOrColumnAndTimeRunsOut()
        MakeSets()
        Ui.Run(Sub()
                   Dim b = Shuffled()
                   Dim before = Layout(b), blank = before.IndexOf("8"c)
                   ' One row down and one column right of the blank, wrapping, is never in its row
                   ' or column, so the click moves nothing: blank 8 gives cell 0.
                   Click(b, ((blank \ 3 + 1) Mod 3) * 3 + (blank + 1) Mod 3)
                   Assert.Equal(before, Layout(b))
                   ' The far end of the blank's row: column 2 when the blank is in column 0, else
                   ' column 0.
                   Dim target = (blank \ 3) * 3 + If(blank Mod 3 = 0, 2, 0)
                   Click(b, target)
                   ' Every tile from the blank to the target shifts one cell toward the blank,
                   ' which ends at the target: blank 3, target 5 gives want(3)=want(4),
                   ' want(4)=want(5), want(5)="8".
                   Dim want = before.ToCharArray(), stp = Math.Sign(target - blank)
                   For c = blank + stp To target Step stp
                       want(c - stp) = want(c)
                   Next
                   want(target) = "8"c
                   Assert.Equal(New String(want), Layout(b))
                   ' The test expects a bar value of 1 to run out within the 1300 ms pumped.
                   b.SmoothProgressBar1.Value = 1
                   Ui.Pump(1300)
                   Assert.Equal("Out of time!" & vbCrLf & "No bonus points.", b.Label1.Text)
                   Assert.Equal(0, bonuspoints)
                   ' After time is up, clicks no longer move tiles and the score stays at its base
                   ' of 4.
                   Click(b, blank)
                   Assert.Equal(New String(want), Layout(b))
                   Assert.Equal(4, qpoints)
                   b.Close()
               End Sub)
    End Sub

    ' ---- hangman ----

    Private Shared Function Hangman() As Global.Quiz.bonus2
        LoadSets("Pics", "Words")
        Dim h = Global.Quiz.My.MyProject.Forms.bonus2
        h.Show()
        ' The timer starts once the word is set up and guessing can begin.
        WaitFor(Function() h.Timer1.Enabled)
        Return h
    End Function

    Private Shared Sub Letters(ByVal h As Global.Quiz.bonus2, ByVal keys As String)
        For Each k In keys
            Invoke(h, "bonus2_KeyPress", h, New KeyPressEventArgs(k))
        Next
    End Sub

    <Fact>
    Public Sub HangmanSolvedByButtonsAndKeysAddsPointsByTimeLeft()
        MakeSets()
        Ui.Run(Sub()
                   Dim h = Hangman()
                   Assert.Equal("Words: Fruit", h.LabelClue.Text)
                   ' Each word of Green Apple is five blanks, one line per word.
                   Assert.Equal("_ _ _ _ _ " & vbNewLine & "_ _ _ _ _ ", h.LabelWord.Text)
                   Assert.Equal(3, AllQuestions.GetLength(1))
                   ' Z is missed by button, then given again by key: it is listed once and counted
                   ' once, so pic_cnt goes from 1 to 2.
                   h.ButtonZ.PerformClick()
                   Letters(h, "zg")
                   Assert.Equal("  Z", h.LabelLettersUsed.Text)
                   Assert.Equal(2, h.pic_cnt)
                   Assert.StartsWith("G _ _ _ _", h.LabelWord.Text)
                   h.ButtonR.PerformClick()
                   Letters(h, "enapl")
                   Assert.Equal("G R E E N " & vbNewLine & "A P P L E ", h.LabelWord.Text)
                   Assert.Equal("Well Done, 12 bonus points.", h.LabelLettersUsed.Text)
                   Assert.Equal(16, qpoints)
                   Assert.False(h.Panel1.Enabled)
                   h.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub HangmanScoresAtLeastFourAndEndsOnSevenMissesOrTime()
        MakeSets()
        Ui.Run(Sub()
                   Dim h = Hangman()
                   ' With timecnt cut to 12 the win still earns 4 points, the least given.
                   h.timecnt = 12
                   Letters(h, "grenapl")
                   Assert.Equal("Well Done, 4 bonus points.", h.LabelLettersUsed.Text)
                   Assert.Equal(8, qpoints)
                   h.Close()

                   h = Hangman()
                   ' Seven different misses (q, w, t, y, u, i, o; repeats not counted) take
                   ' pic_cnt to 8 and end the game, showing the word.
                   Letters(h, "qwqwtyuio")
                   Assert.Equal(8, h.pic_cnt)
                   Assert.Equal("You're Dead, No bonus points.", h.LabelLettersUsed.Text)
                   Assert.Equal("Green Apple", h.LabelWord.Text)
                   Assert.Equal(4, qpoints)
                   h.Close()

                   h = Hangman()
                   ' One count left and 1300 ms pumped run the clock out.
                   h.timecnt = 1
                   Ui.Pump(1300)
                   Assert.Equal("Out of time, No bonus points.", h.LabelLettersUsed.Text)
                   Assert.False(h.Panel1.Enabled)
                   Assert.Equal(4, qpoints)
                   h.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub BonusRoundsWithNoQuestionLeftSaySoAndClose()
        Sets.Clear()
        ' A set with only a plain question gives neither round anything to use.
        Sets.Make("Plain", ".qz", Sets.Q("Question", "Who?", "A", "B", "C", "1"))
        Ui.Run(Sub()
                   LoadSets("Plain")
                   Dim forms As Form() = {Global.Quiz.My.MyProject.Forms.bonus, Global.Quiz.My.MyProject.Forms.bonus2}
                   For Each f In forms
                       ' ShowDialog returns only after the form has shown its message and closed
                       ' itself.
                       f.ShowDialog()
                       Assert.False(f.Visible)
                   Next
                   Assert.Equal({"Sorry, No more bonus questions in selected set/s.", "Sorry, No more bonus questions in selected set/s."}, Ui.Messages)
                   Assert.Equal(4, qpoints)
               End Sub)
    End Sub

End Class

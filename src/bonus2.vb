' Runs a timed hangman-style bonus round. When the form is shown, it picks a random "Conundrum"
' entry from the shared AllQuestions table, removes that entry from the table, and masks its
' answer in WordArray. Guesses from on-screen buttons and from the keyboard both go to
' checkletter, which reveals matching slots, lists misses, advances the gallows picture and
' detects a solved word. Timer1 counts timecnt down from the progress bar maximum, and the count
' left at the moment of a win sets the bonus points added to qpoints. A win, a seventh miss and a
' timeout each disable Timer1 and Panel1, and KeyPress checks Panel1.Enabled so no guesses are
' taken after that.
Option Explicit On

Imports Un4seen.Bass

Public Class bonus2

    ''' <summary>
    ''' Trimmed answer text in its original case; checkletter matches against a lowercased copy, and
    ''' the losing and timeout paths display it whole.
    ''' </summary>
    Public hangmanquestion As String
    ''' <summary>
    ''' Clue text shown after the proper-cased set name in LabelClue.
    ''' </summary>
    Public hangmanclue As String
    ''' <summary>
    ''' Length of the trimmed answer, spaces included, which sets how many WordArray slots there
    ''' are.
    ''' </summary>
    Public numberofletters As Integer
    ''' <summary>
    ''' Picture stage: set to 1 with Image1 when the round starts and raised by one per miss, so the
    ''' seventh miss reaches 8 and loses the round.
    ''' </summary>
    Public pic_cnt As Integer
    ''' <summary>
    ''' One slot per answer character: " " for a space, "_" while hidden, and the uppercase
    ''' character once guessed; Shown resizes it to the answer length.
    ''' </summary>
    Public WordArray(99) As Object
    ''' <summary>
    ''' Countdown ticks left. It starts at the progress bar maximum, drops by one per Timer1 tick,
    ''' and is divided by 5 to score a win.
    ''' </summary>
    Public timecnt As Integer

    'close and kill music
    Private Sub bonus2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The countdown is switched off first so no tick runs against a closing form, then any
        ' sound on the shared other-sound stream is cut.
        Timer1.Enabled = False
        Bass.BASS_ChannelStop(quizmain.BassStreamOther)
    End Sub

    'allow to do letters with keyboard
    Private Sub bonus2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        'ignore keys once the round is over
        If Panel1.Enabled = False Then Exit Sub
        ' Each test compares the typed character's code with one supported symbol and forwards it
        ' in lowercase. Only lowercase letter codes (97–122) are listed, so uppercase keystrokes
        ' such as those typed with Caps Lock on are ignored.
        If Asc(e.KeyChar) = 49 Then
            checkletter("1")
        End If
        If Asc(e.KeyChar) = 50 Then
            checkletter("2")
        End If
        If Asc(e.KeyChar) = 51 Then
            checkletter("3")
        End If
        If Asc(e.KeyChar) = 52 Then
            checkletter("4")
        End If
        If Asc(e.KeyChar) = 53 Then
            checkletter("5")
        End If
        If Asc(e.KeyChar) = 54 Then
            checkletter("6")
        End If
        If Asc(e.KeyChar) = 55 Then
            checkletter("7")
        End If
        If Asc(e.KeyChar) = 56 Then
            checkletter("8")
        End If
        If Asc(e.KeyChar) = 57 Then
            checkletter("9")
        End If
        If Asc(e.KeyChar) = 48 Then
            checkletter("0")
        End If

        ' Punctuation keys map to the same characters as the HYPHEN, COMMA, STOP and AND buttons,
        ' so answers containing them can be completed from either input.
        If Asc(e.KeyChar) = 45 Then
            checkletter("-")
        End If

        If Asc(e.KeyChar) = 113 Then
            checkletter("q")
        End If

        If Asc(e.KeyChar) = 119 Then
            checkletter("w")
        End If

        If Asc(e.KeyChar) = 101 Then
            checkletter("e")
        End If

        If Asc(e.KeyChar) = 114 Then
            checkletter("r")
        End If

        If Asc(e.KeyChar) = 116 Then
            checkletter("t")
        End If

        If Asc(e.KeyChar) = 121 Then
            checkletter("y")
        End If

        If Asc(e.KeyChar) = 117 Then
            checkletter("u")
        End If

        If Asc(e.KeyChar) = 105 Then
            checkletter("i")
        End If

        If Asc(e.KeyChar) = 111 Then
            checkletter("o")
        End If
        If Asc(e.KeyChar) = 112 Then
            checkletter("p")
        End If
        If Asc(e.KeyChar) = 97 Then
            checkletter("a")
        End If
        If Asc(e.KeyChar) = 115 Then
            checkletter("s")
        End If
        If Asc(e.KeyChar) = 100 Then
            checkletter("d")
        End If
        If Asc(e.KeyChar) = 102 Then
            checkletter("f")
        End If
        If Asc(e.KeyChar) = 103 Then
            checkletter("g")
        End If
        If Asc(e.KeyChar) = 104 Then
            checkletter("h")
        End If
        If Asc(e.KeyChar) = 106 Then
            checkletter("j")
        End If
        If Asc(e.KeyChar) = 107 Then
            checkletter("k")
        End If
        If Asc(e.KeyChar) = 108 Then
            checkletter("l")
        End If
        If Asc(e.KeyChar) = 122 Then
            checkletter("z")
        End If
        If Asc(e.KeyChar) = 120 Then
            checkletter("x")
        End If
        If Asc(e.KeyChar) = 99 Then
            checkletter("c")
        End If
        If Asc(e.KeyChar) = 118 Then
            checkletter("v")
        End If
        If Asc(e.KeyChar) = 98 Then
            checkletter("b")
        End If
        If Asc(e.KeyChar) = 110 Then
            checkletter("n")
        End If
        If Asc(e.KeyChar) = 109 Then
            checkletter("m")
        End If
        If Asc(e.KeyChar) = 44 Then
            checkletter(",")
        End If
        If Asc(e.KeyChar) = 46 Then
            checkletter(".")
        End If
        If Asc(e.KeyChar) = 38 Then
            checkletter("&")
        End If
    End Sub

    'load the form, do all the grafix
    Private Sub bonus2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ctrl As Object
        Dim btn As Object
        ' KeyPreview makes the form receive KeyPress before the focused button does, which is what
        ' lets keyboard guesses work while a button has focus.
        Me.KeyPreview = True

        ' Panel1 is the round-open flag; the win, loss and timeout paths disable it, and KeyPress
        ' reads it.
        Panel1.Enabled = True
        SmoothProgressBar1.Value = SmoothProgressBar1.Maximum
        ' The title names the guessing team: PLAYMODE "FFF" uses PlayerAnswering, "ALT" uses
        ' CurrentTeam, and any other mode leaves the title unchanged.
        If PLAYMODE = "FFF" Then
            Me.Text = Team(0, PlayerAnswering) + " bonus puzzle..."
        End If
        If PLAYMODE = "ALT" Then
            Me.Text = Team(0, CurrentTeam) + " bonus puzzle..."
        End If
        'set all buttons to black
        For Each ctrl In Me.Controls
            If TypeOf (ctrl) Is Panel Then
                For Each btn In ctrl.Controls
                    If TypeOf (btn) Is Button Then
                        btn.ForeColor = Color.Black
                    End If
                Next
            End If
        Next
    End Sub

    'when form has loaded, find bonus question, prepare for play
    Private Sub bonus2_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'find a bonus hangman question and play it
        'clear all screen labels
        LabelWord.Text = ""
        LabelLettersUsed.Text = ""
        LabelClue.Text = ""
        Dim ctr As Integer = 0
        ' Candidate table with four rows (0 set name, 1 sequence, 2 clue, 3 answer) and room for
        ' 10000 candidates.
        Dim BONUSARRAY(3, 9999) As Object
        'build an array of nominated bonus types
        For q As Integer = 0 To AllQuestions.Length / 9 - 1
            If AllQuestions(1, q) = "Conundrum" Then  'real time
                BONUSARRAY(0, ctr) = AllQuestions(0, q) 'set name
                BONUSARRAY(1, ctr) = AllQuestions(7, q) 'seq
                BONUSARRAY(2, ctr) = AllQuestions(2, q) 'clue
                BONUSARRAY(3, ctr) = AllQuestions(3, q) 'word
                ctr = ctr + 1
            End If
        Next
        'garbage collection
        ReDim Preserve BONUSARRAY(3, ctr - 1)
        If ctr = 0 Then
            MsgBox("Sorry, No more bonus questions in selected set/s.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Ooops..")
            Me.Close()
            Exit Sub
        End If
        ' Next(0, ctr) returns 0 to ctr-1; with 3 candidates it picks 0, 1 or 2.
        Dim r As New Random
        'random bonus question
        Dim bonusques As Integer = r.Next(0, ctr)
        Dim setname As String = ""
        Dim seq As Integer = 0
        'get vars
        seq = BONUSARRAY(1, bonusques)
        setname = BONUSARRAY(0, bonusques)
        hangmanclue = BONUSARRAY(2, bonusques)
        ' Trimming keeps leading and trailing spaces from becoming blank slots at the edges of the
        ' mask.
        hangmanquestion = Trim(BONUSARRAY(3, bonusques))
        Dim ctr1 As Integer = 0
        ' Sized with one column per element of AllQuestions, far more than needed, then cut down
        ' to ctr1 entries after the copy.
        Dim TempQuestions(8, AllQuestions.Length - 1) As Object
        'rebuild allquestions() with non bonus
        For q As Integer = 0 To AllQuestions.Length / 9 - 1
            ' An entry is kept unless both its sequence and its set name match the chosen puzzle.
            ' With set "Sports" and seq 12 chosen, ("Sports", 5) and ("Music", 12) stay and
            ' ("Sports", 12) is dropped, so later bonus rounds cannot draw it again.
            If Not AllQuestions(7, q) = seq Or Not AllQuestions(0, q) = setname Then
                TempQuestions(0, ctr1) = AllQuestions(0, q)
                TempQuestions(1, ctr1) = AllQuestions(1, q)
                TempQuestions(2, ctr1) = AllQuestions(2, q)
                TempQuestions(3, ctr1) = AllQuestions(3, q)
                TempQuestions(4, ctr1) = AllQuestions(4, q)
                TempQuestions(5, ctr1) = AllQuestions(5, q)
                TempQuestions(6, ctr1) = AllQuestions(6, q)
                TempQuestions(7, ctr1) = AllQuestions(7, q)
                TempQuestions(8, ctr1) = AllQuestions(8, q)
                ctr1 = ctr1 + 1
            End If
        Next
        'garbage collect
        ReDim Preserve TempQuestions(8, ctr1 - 1)
        'resize Allquestions()
        Array.Clear(AllQuestions, 0, AllQuestions.Length)
        Dim ctr4 As Integer = 0
        'rebuild allquestions() with non chosen bonus from those not chosen above
        For q1 As Integer = 0 To TempQuestions.Length / 9 - 1
            AllQuestions(0, q1) = TempQuestions(0, q1)
            AllQuestions(1, q1) = TempQuestions(1, q1)
            AllQuestions(2, q1) = TempQuestions(2, q1)
            AllQuestions(3, q1) = TempQuestions(3, q1)
            AllQuestions(4, q1) = TempQuestions(4, q1)
            AllQuestions(5, q1) = TempQuestions(5, q1)
            AllQuestions(6, q1) = TempQuestions(6, q1)
            AllQuestions(7, q1) = TempQuestions(7, q1)
            AllQuestions(8, q1) = TempQuestions(8, q1)
            ctr4 = ctr4 + 1
        Next
        'garbage collect
        ReDim Preserve AllQuestions(8, ctr4 - 1)
        'resize Allquestions()
        Array.Clear(TempQuestions, 0, TempQuestions.Length)
        LabelClue.Text = StrConv(setname, VbStrConv.ProperCase) + ": " + hangmanclue
        ' This sets the number of WordArray slots.
        numberofletters = hangmanquestion.Length
        ' One slot per character: an answer of "the end" gives 7 slots, masked as _ _ _ (space) _
        ' _ _.
        ReDim WordArray(numberofletters - 1)
        Dim tChar As String = ""
        For z As Integer = 0 To WordArray.Length - 1
            tChar = Mid(hangmanquestion, z + 1, 1)
            If tChar = " " Then
                WordArray.SetValue(" ", z)
            Else
                WordArray.SetValue("_", z)
            End If
        Next
        ' Line-break rule: wordctr2 counts characters in the current word and wordctr1 counts
        ' short words already on the line. A word of four or more characters always ends its line,
        ' and a second short word also ends it. "to be or not" displays as "to be" / "or not".
        Dim wordctr1 As Integer = 0
        Dim wordctr2 As Integer = 0
        For w As Integer = 0 To WordArray.Length - 1
            If WordArray(w) = " " Then
                If wordctr2 > 3 Then
                    LabelWord.Text = LabelWord.Text & vbNewLine
                    wordctr1 = 0
                    wordctr2 = 0
                ElseIf wordctr1 >= 1 Then
                    LabelWord.Text = LabelWord.Text & vbNewLine
                    wordctr1 = 0
                Else
                    LabelWord.Text = LabelWord.Text & " "
                    wordctr1 += 1
                End If
                wordctr2 = 0
            Else
                wordctr2 += 1
                ' A space after every slot keeps adjacent underscores apart on screen.
                LabelWord.Text = LabelWord.Text & WordArray(w) & " "
            End If
        Next
        pic_cnt = 1
        PictureBox1.Image = My.Resources.Image1

        ' Timer1 shows this value first and decrements afterwards, so the bar starts full.
        timecnt = SmoothProgressBar1.Maximum
        Timer1.Enabled = True

    End Sub

    'check whether letter is in hangman question
    Private Sub checkletter(ByVal letr As String)
        'check if letter already used if it is get out
        If InStr(1, LabelLettersUsed.Text, letr, CompareMethod.Text) > 0 Then
            Exit Sub
        Else
            If InStr(1, LabelWord.Text, letr, CompareMethod.Text) > 0 Then
                Exit Sub
            End If
        End If
        Dim Pos As Integer = 0
        Dim ctr As Integer = 0
        Dim TempChar As String = ""
        Dim letterfound As Boolean = False
        'make all chars lower case
        LabelWord.Text = ""
        ' Button and key handlers always pass lowercase, so matching against a lowercased answer
        ' finds every occurrence whatever the answer's case.
        Dim lowerquestion As String = LCase(hangmanquestion)
        Dim wordcomplete As Boolean = False
        'look up the pressed char
        Pos = InStr(lowerquestion, letr, CompareMethod.Text)
        'if char in question then
        If Pos <> 0 Then
            ' Reveals every occurrence at once: answer "Banana" with guess "a" sets slots 1, 3 and
            ' 5 to "A". The beep is stopped and restarted for each match, so it is heard once.
            For ctr = 0 To WordArray.Length - 1
                TempChar = Mid(lowerquestion, ctr + 1, 1)
                If TempChar = letr Then
                    WordArray(ctr) = UCase(letr)
                    letterfound = True
                    Bass.BASS_ChannelStop(quizmain.BassStreamOther)
                    quizmain.PlayIt("beep.wav", False, "BassStreamOther")
                End If
            Next
        Else
            ' Misses are stored in uppercase with two leading spaces; the case-insensitive check
            ' at the top still finds them later.
            LabelLettersUsed.Text = LabelLettersUsed.Text & "  " & UCase(letr)
        End If
        ' The word counts as solved only when every slot equals the uppercased answer character;
        ' digits and punctuation are unchanged by UCase, so they compare directly.
        wordcomplete = True
        For x As Integer = 0 To WordArray.Length - 1
            TempChar = Mid(lowerquestion, x + 1, 1)
            ' A space slot always matches because UCase(" ") is " ". Any slot still "_" makes wordcomplete
            ' False.
            If Not UCase(TempChar) = WordArray(x) Then wordcomplete = False
        Next
        'word is found
        If wordcomplete = True Then
            PictureBox1.Image = My.Resources.Image9
            Bass.BASS_ChannelStop(quizmain.BassStreamOther)
            quizmain.PlayIt("runaway.wav", False, "BassStreamOther")
            Timer1.Enabled = False
            Panel1.Enabled = False
            ' Score is timecnt / 5 rounded, with a floor of 4. With 63 ticks left, 12.6 rounds to
            ' 13; with 12 left, 2.4 becomes 2 and is raised to 4. timecnt / 5 never ends in .5, so
            ' the rounding mode makes no difference.
            Dim bpoints As Integer = Math.Round(timecnt / 5, 0)
            If bpoints < 4 Then bpoints = 4
            LabelLettersUsed.Text = "Well Done, " & bpoints & " bonus points."
            ' The win does not return here: the revealed word is still redrawn below, and because
            ' letterfound is True the picture is left alone.
            qpoints = qpoints + bpoints
        End If

        ' Same layout rule as in Shown; the two copies must stay identical or the word will reflow
        ' after the first guess.
        Dim wordctr1 As Integer = 0
        Dim wordctr2 As Integer = 0
        For ctr = 0 To WordArray.Length - 1
            If WordArray(ctr) = " " Then
                If wordctr2 > 3 Then
                    LabelWord.Text = LabelWord.Text & vbNewLine
                    wordctr1 = 0
                    wordctr2 = 0
                ElseIf wordctr1 >= 1 Then
                    LabelWord.Text = LabelWord.Text & vbNewLine
                    wordctr1 = 0
                Else
                    LabelWord.Text = LabelWord.Text & " "
                    wordctr1 += 1
                End If
                wordctr2 = 0
            Else
                wordctr2 += 1
                LabelWord.Text = LabelWord.Text & WordArray(ctr) & " "
            End If
        Next
        'draw matching bits of hangman picture on each wrong letter
        If letterfound = False Then
            pic_cnt = pic_cnt + 1
            If pic_cnt = 2 Then
                PictureBox1.Image = My.Resources.Image2
            End If
            If pic_cnt = 3 Then
                PictureBox1.Image = My.Resources.Image3
            End If
            If pic_cnt = 4 Then
                PictureBox1.Image = My.Resources.Image4
            End If
            If pic_cnt = 5 Then
                PictureBox1.Image = My.Resources.Image5
            End If
            If pic_cnt = 6 Then
                PictureBox1.Image = My.Resources.Image6
            End If
            If pic_cnt = 7 Then
                PictureBox1.Image = My.Resources.Image7
            End If
            If pic_cnt = 8 Then
                PictureBox1.Image = My.Resources.Image8
                Timer1.Enabled = False
                Panel1.Enabled = False
                Bass.BASS_ChannelStop(quizmain.BassStreamOther)
                quizmain.PlayIt("hanging.wav", False, "BassStreamOther")
                LabelLettersUsed.Text = "You're Dead, No bonus points."
                ' Shows the full answer in its original case, and Exit Sub skips the button
                ' colouring below.
                LabelWord.Text = hangmanquestion
                Exit Sub
            Else
                Bass.BASS_ChannelStop(quizmain.BassStreamOther)
                quizmain.PlayIt("build.wav", False, "BassStreamOther")
            End If
        End If
        'change color of pressed button - just for show doesn't do anything
        For Each ctrl As Control In Panel1.Controls
            If TypeOf (ctrl) Is Button Then
                If LCase(Mid(ctrl.Name, 7, 10)) = letr Then
                    If letterfound = False Then
                        ctrl.ForeColor = Color.Red
                    End If
                    If letterfound = True Then
                        ctrl.ForeColor = Color.Blue
                    End If
                End If
            End If
        Next
    End Sub

    'check for timeup
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The bar shows the count before it is decremented. With a maximum of 100, the hundredth
        ' tick takes timecnt to 0 and ends the round.
        SmoothProgressBar1.Value = timecnt
        timecnt -= 1
        If timecnt = 0 Then
            Timer1.Enabled = False
            Panel1.Enabled = False
            quizmain.PlayIt("wrong.wav", False, "BassStreamOther")
            LabelLettersUsed.Text = "Out of time, No bonus points."
            LabelWord.Text = hangmanquestion
            ' A timeout adds nothing to qpoints; the answer is shown and input is closed, as on
            ' the other ending paths.
            bonuspoints = 0
        End If
    End Sub

    ''' <summary>
    ''' Each on-screen button passes its lowercase character to checkletter, the same way the
    ''' keyboard path does.
    ''' </summary>
    Private Sub ButtonA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA.Click
        checkletter("a")
    End Sub

    Private Sub ButtonI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonI.Click
        checkletter("i")
    End Sub

    Private Sub ButtonE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonE.Click
        checkletter("e")
    End Sub

    Private Sub ButtonO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonO.Click
        checkletter("o")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        checkletter("1")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        checkletter("2")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        checkletter("3")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        checkletter("4")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        checkletter("5")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        checkletter("6")
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        checkletter("7")
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        checkletter("8")
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        checkletter("9")
    End Sub

    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        checkletter("0")
    End Sub

    ''' <summary>
    ''' Symbol buttons pass the literal character, which checkletter matches against the answer like
    ''' any letter.
    ''' </summary>
    Private Sub ButtonHYPHEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHYPHEN.Click
        checkletter("-")
    End Sub

    Private Sub ButtonQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQ.Click
        checkletter("q")
    End Sub

    Private Sub ButtonW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonW.Click
        checkletter("w")
    End Sub

    Private Sub ButtonR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR.Click
        checkletter("r")
    End Sub

    Private Sub ButtonT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT.Click
        checkletter("t")
    End Sub

    Private Sub ButtonY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonY.Click
        checkletter("y")
    End Sub

    Private Sub ButtonU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonU.Click
        checkletter("u")
    End Sub

    Private Sub ButtonP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonP.Click
        checkletter("p")
    End Sub

    Private Sub ButtonS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonS.Click
        checkletter("s")
    End Sub

    Private Sub ButtonD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonD.Click
        checkletter("d")
    End Sub

    Private Sub ButtonF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonF.Click
        checkletter("f")
    End Sub

    Private Sub ButtonG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonG.Click
        checkletter("g")
    End Sub

    Private Sub ButtonH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonH.Click
        checkletter("h")
    End Sub

    Private Sub ButtonJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonJ.Click
        checkletter("j")
    End Sub

    Private Sub ButtonK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonK.Click
        checkletter("k")
    End Sub

    Private Sub ButtonL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonL.Click
        checkletter("l")
    End Sub

    Private Sub ButtonZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonZ.Click
        checkletter("z")
    End Sub

    Private Sub ButtonX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX.Click
        checkletter("x")
    End Sub

    Private Sub ButtonC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonC.Click
        checkletter("c")
    End Sub

    Private Sub ButtonV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonV.Click
        checkletter("v")
    End Sub

    Private Sub ButtonB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB.Click
        checkletter("b")
    End Sub

    Private Sub ButtonN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonN.Click
        checkletter("n")
    End Sub

    Private Sub ButtonM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonM.Click
        checkletter("m")
    End Sub

    Private Sub ButtonCOMMA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCOMMA.Click
        checkletter(",")
    End Sub

    Private Sub ButtonSTOP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSTOP.Click
        checkletter(".")
    End Sub

    ''' <summary>
    ''' The "&amp;" button matches the same character as the "&amp;" key handled in KeyPress.
    ''' </summary>
    Private Sub ButtonAND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAND.Click
        checkletter("&")
    End Sub


End Class

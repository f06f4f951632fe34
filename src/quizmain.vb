' Runs one round of a quiz in a Windows form, and Button2_Click acts as a state machine keyed on
' its own caption. "Start" or "Next Question" loads and shows question CurrentQ from
' RandQuestions, "Answer" marks it and updates Team scores and streaks, and "Results" opens the
' winners dialog. Players either take turns (PLAYMODE "ALT") or race to buzz with function keys
' (PLAYMODE "FFF"), which the form's KeyDown handler catches. Audio goes through the BASS library:
' PlayIt plays sounds embedded in the assembly, and clips for Spell and Sound questions are read
' from a question-set database and played from pinned memory. Timer2 runs the countdown bar,
' Timer3 and Timer4 wait for a clip to finish before starting the tick loop or the 30-step clock,
' and Timer1 advances that clock. The timers, the Enter and Shift keys and the skip button all
' re-enter Button2_Click to submit, so its branches must match whatever caption is showing.
Imports Un4seen.Bass
Imports Un4seen.Bass.Bass

''' <summary>
''' The form keeps its per-question state in its fields, while team names, scores, the question
''' table, the mode and the question indices (Team, RandQuestions, CurrentQ, PLAYMODE and the rest)
''' are read and written directly from outside it.
''' </summary>
Friend Class quizmain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Expected answer for Conundrum and Spell questions, stored trimmed and upper-cased from
    ''' column 3 of the current question and compared with TextBox1 ignoring case when the answer is
    ''' marked.
    ''' </summary>
    Public CorrectConundrumText As String
    ''' <summary>
    ''' Steps elapsed on the conundrum clock, which is also the index of the next small marker
    ''' Timer1 shows; Timer4 resets it to 0 and Timer1 submits when it reaches 30.
    ''' </summary>
    Public mysecs As Integer = 0
    ''' <summary>
    ''' Target time for the analog clock; its difference from utcDt, the UTC time it is measured
    ''' against, becomes Clock1.UtcOffset so the face shows the target time.
    ''' </summary>
    Public cdt As Date
    Public utcDt As Date
    ''' <summary>
    ''' Holds the clip bytes read from the database for Spell and Sound questions; it is closed
    ''' again when the next question is set up.
    ''' </summary>
    Public stream As New System.IO.MemoryStream
    ''' <summary>
    ''' clockcount counts Timer2 ticks since the question started; clockpoints holds the points
    ''' earned by answering before the countdown ends.
    ''' </summary>
    Public clockpoints, clockcount As Integer
    ''' <summary>
    ''' Set when the countdown ends or the question is skipped; it lets a multiple-choice question
    ''' be marked with no option chosen, without the "not selected" prompt.
    ''' </summary>
    Public outoftime As Boolean
    ''' <summary>
    ''' BASS channel handles for the looping tick sound, the clip from the question database,
    ''' one-shot effects such as buzzers and right/wrong, and the conundrum clock music.
    ''' </summary>
    Public BassStreamTicToc, BassStreamDbSound, BassStreamOther, BassStreamClockSound As Integer

    ''' <summary>
    ''' _hGCFile pins the current database clip and _hGCFileOther the buffer of the last PlayIt
    ''' call, so BASS can keep reading that memory while it plays.
    ''' </summary>
    Dim _hGCFile, _hGCFileOther As System.Runtime.InteropServices.GCHandle
    ''' <summary>
    ''' Buffer for embedded sounds, shared by every instance; each PlayIt call replaces it with a
    ''' new array.
    ''' </summary>
    Shared SoundBuffer() As Byte
    ''' <summary>
    ''' Player names with their buzzer keys, one per line; DoFFFheader builds it, and it is shown in
    ''' Label1 and in the rules message.
    ''' </summary>
    Public FFFheader As String
    ''' <summary>
    ''' True once a player has buzzed on the current FFF question; it blocks further buzzers and
    ''' decides whether a scoreless answer costs points.
    ''' </summary>
    Public pressed As Boolean
    ''' <summary>
    ''' The running assembly, from which PlayIt reads its embedded .wav resources.
    ''' </summary>
    Public App As System.Reflection.Assembly
    Public soundstream As System.IO.Stream
    ''' <summary>
    ''' Which of the two bonus dialogs was shown last; Load sets it to "B", so the first bonus opens
    ''' bonus and later ones alternate.
    ''' </summary>
    Public LastBonus As String
    ''' <summary>
    ''' Bonus points allowed for in the maximum score: 12 for every four questions, rounded, counted
    ''' across all players in FFF mode.
    ''' </summary>
    Public maxbonuspoints As Integer

    ''' <summary>
    ''' Ends the quiz. An unfinished quiz needs confirmation, and a finished one whose results were
    ''' not viewed offers them first; answering Yes shows the results and cancels the exit.
    ''' Otherwise all four BASS channels stop before the form closes.
    ''' </summary>
    Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        Dim sure As DialogResult
        If quizfinished = False Then
            sure = MessageBox.Show("Are you sure you wish to end the quiz?", "Quiz not finished...", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            If sure = DialogResult.No Then Exit Sub
        End If
        If quizfinished = True Then
            If resultsshown = False Then
                sure = MessageBox.Show("Show the results before exiting?", "Results not viewed...", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If sure = DialogResult.Yes Then
                    If PLAYMODE = "FFF" Then
                        ' The maximum is 4 per question plus the bonus allowance, and Math.Round
                        ' rounds halves to even. With 10 questions per team and 3 players, 30 / 4
                        ' = 7.5 rounds to 8, giving 96 bonus points and a maximum of 120 + 96 =
                        ' 216.
                        maxbonuspoints = Math.Round((questions_per_team * (Team.Length / 3) / 4), 0) * 12
                        winners.Text = "Mega Quiz Results [Out of a maximum of " & (questions_per_team * 4) * (Team.Length / 3) + maxbonuspoints & " points]"
                    Else
                        ' In ALT mode only one player's share of the questions counts: with 10
                        ' questions per team, 10 / 4 = 2.5 rounds to even 2, so the bonus is 24
                        ' and the maximum 64.
                        maxbonuspoints = Math.Round((questions_per_team / 4), 0) * 12
                        winners.Text = "Mega Quiz Results [Out of a maximum of " & (questions_per_team * 4) + maxbonuspoints & " points]"
                    End If
                    winners.ShowDialog()
                    Exit Sub
                End If
            End If
        End If
        ' Every channel is stopped so no audio carries on after the form closes.
        BASS_ChannelStop(BassStreamTicToc)
        BASS_ChannelStop(BassStreamDbSound)
        BASS_ChannelStop(BassStreamOther)
        BASS_ChannelStop(BassStreamClockSound)
        winners.Close()
        Close()
    End Sub


    ''' <summary>
    ''' Plays a .wav embedded in the assembly on the channel named by StreamName, which must be
    ''' "BassStreamTicToc", "BassStreamOther" or "BassStreamClockSound"; any other name creates and
    ''' plays nothing. The resource is copied into SoundBuffer and pinned so BASS can stream it from
    ''' memory. Only the tick channel is created with looping, and only when loopit is True.
    ''' </summary>
    Public Sub PlayIt(ByVal filetoplay As String, ByVal loopit As Boolean, ByVal StreamName As String)

        ' The overload that takes a Type looks the name up in that type's namespace, so filetoplay
        ' is the bare file name.
        soundstream = App.GetManifestResourceStream(Me.GetType(), filetoplay)
        ' ReDim takes an upper bound, so the buffer is one byte longer than the resource; BASS is
        ' given the resource length, so that extra byte is not played.
        ReDim SoundBuffer(soundstream.Length)
        soundstream.Read(SoundBuffer, 0, soundstream.Length) ' copy it in here

        'Lock memory (pinned) so the Garbage Collector doesn't move it.
        _hGCFileOther = System.Runtime.InteropServices.GCHandle.Alloc(SoundBuffer, Runtime.InteropServices.GCHandleType.Pinned)
        ' loopit only creates a stream for the tick channel; with loopit False the tick channel is
        ' not recreated, and with loopit True the other two are not.
        If loopit = True Then
            If StreamName = "BassStreamTicToc" Then
                BassStreamTicToc = BASS_StreamCreateFile(_hGCFileOther.AddrOfPinnedObject(), 0, soundstream.Length, BASSFlag.BASS_SAMPLE_LOOP)
            End If
        Else
            If StreamName = "BassStreamOther" Then
                ' BASS_SAMPLE_FLOAT asks BASS to decode to floating-point samples; the stream does
                ' not loop, so it stops at its end.
                BassStreamOther = BASS_StreamCreateFile(_hGCFileOther.AddrOfPinnedObject(), 0, soundstream.Length, BASSFlag.BASS_SAMPLE_FLOAT)
            End If
            If StreamName = "BassStreamClockSound" Then
                BassStreamClockSound = BASS_StreamCreateFile(_hGCFileOther.AddrOfPinnedObject(), 0, soundstream.Length, BASSFlag.BASS_SAMPLE_FLOAT)
            End If
        End If
        If StreamName = "BassStreamOther" Then
            ' With restart True the newly created stream plays from its beginning.
            BASS_ChannelPlay(BassStreamOther, True)
        End If
        If StreamName = "BassStreamClockSound" Then
            BASS_ChannelPlay(BassStreamClockSound, True)
        End If
        If StreamName = "BassStreamTicToc" Then
            BASS_ChannelPlay(BassStreamTicToc, True)
        End If
        ' The resource stream can be closed now because BASS reads from the pinned copy.
        soundstream.Close()

    End Sub
    ''' <summary>
    ''' Handles the FFF buzzers and the Shift shortcut. A buzzer counts only while the question is
    ''' open (Button2 reads "Answer"), nobody has answered and nobody has buzzed, and the first
    ''' valid key claims the question for that player. The keys depend on the player count: 2
    ''' players use F1 and F12, 3 use F1, F7 and F12, and 4 use F1, F5, F9 and F12, matching the
    ''' labels DoFFFheader writes.
    ''' </summary>
    Private Sub quizmain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


        If PLAYMODE = "FFF" Then
            If Button2.Text = "Answer" Then
                If answered = False Then
                    If pressed = False Then
                        ' Team has three rows per player (name, score, streak), so Team.Length / 3
                        ' is the player count.
                        If Team.Length / 3 = 2 Then
                            If e.KeyCode = Keys.F1 Then
                                skip.Visible = False
                                ' Setting pressed first locks out every other buzzer for this
                                ' question.
                                pressed = True
                                ' PlayerAnswering is the zero-based Team column of the player who
                                ' buzzed; Button2_Click uses it to name and score that player.
                                PlayerAnswering = 0
                                playagain.Visible = False
                                ' In FFF mode the answer button and text box stay hidden until
                                ' someone buzzes.
                                Button2.Visible = True
                                TextBox1.Visible = True
                                player1buzzer.BackColor = Color.Orange
                                ' For a music question the clip stops as soon as someone buzzes
                                ' and its pinned buffer is released; Button2_Click checks
                                ' IsAllocated before freeing it again.
                                If RandQuestions(1, CurrentQ) = "Sound" Then
                                    BASS_ChannelStop(BassStreamDbSound)
                                    _hGCFile.Free()
                                End If
                                ' Typed-answer questions move focus to the text box so the player
                                ' can type at once.
                                If RandQuestions(1, CurrentQ) = "Conundrum" Or RandQuestions(1, CurrentQ) = "Spell" Then
                                    TextBox1.Focus()
                                End If
                                ' buzz1 to buzz4 give each player position its own sound on the
                                ' one-shot channel.
                                PlayIt("buzz1.wav", False, "BassStreamOther")
                            End If
                            If e.KeyCode = Keys.F12 Then
                                skip.Visible = False
                                pressed = True
                                PlayerAnswering = 1
                                playagain.Visible = False
                                Button2.Visible = True
                                TextBox1.Visible = True
                                player2buzzer.BackColor = Color.Orange
                                If RandQuestions(1, CurrentQ) = "Sound" Then
                                    BASS_ChannelStop(BassStreamDbSound)
                                    _hGCFile.Free()
                                End If
                                If RandQuestions(1, CurrentQ) = "Conundrum" Or RandQuestions(1, CurrentQ) = "Spell" Then
                                    TextBox1.Focus()
                                End If
                                PlayIt("buzz2.wav", False, "BassStreamOther")


                            End If

                        ElseIf Team.Length / 3 = 3 Then
                            If e.KeyCode = Keys.F1 Then
                                skip.Visible = False
                                pressed = True
                                PlayerAnswering = 0
                                playagain.Visible = False
                                Button2.Visible = True
                                TextBox1.Visible = True
                                player1buzzer.BackColor = Color.Orange
                                If RandQuestions(1, CurrentQ) = "Sound" Then
                                    BASS_ChannelStop(BassStreamDbSound)
                                    _hGCFile.Free()
                                End If
                                If RandQuestions(1, CurrentQ) = "Conundrum" Or RandQuestions(1, CurrentQ) = "Spell" Then
                                    TextBox1.Focus()
                                End If
                                PlayIt("buzz1.wav", False, "BassStreamOther")
                            End If
                            ' F7 is the middle key in the three-player layout; the same steps run
                            ' as for F1 with the second player's index and button.
                            If e.KeyCode = Keys.F7 Then
                                skip.Visible = False
                                pressed = True
                                PlayerAnswering = 1
                                playagain.Visible = False
                                Button2.Visible = True
                                TextBox1.Visible = True
                                player2buzzer.BackColor = Color.Orange
                                If RandQuestions(1, CurrentQ) = "Sound" Then
                                    BASS_ChannelStop(BassStreamDbSound)
                                    _hGCFile.Free()
                                End If
                                If RandQuestions(1, CurrentQ) = "Conundrum" Or RandQuestions(1, CurrentQ) = "Spell" Then
                                    TextBox1.Focus()
                                End If
                                PlayIt("buzz2.wav", False, "BassStreamOther")
                            End If
                            If e.KeyCode = Keys.F12 Then
                                skip.Visible = False
                                pressed = True
                                PlayerAnswering = 2
                                playagain.Visible = False
                                Button2.Visible = True
                                TextBox1.Visible = True
                                player3buzzer.BackColor = Color.Orange
                                If RandQuestions(1, CurrentQ) = "Sound" Then
                                    BASS_ChannelStop(BassStreamDbSound)
                                    _hGCFile.Free()
                                End If
                                If RandQuestions(1, CurrentQ) = "Conundrum" Or RandQuestions(1, CurrentQ) = "Spell" Then
                                    TextBox1.Focus()
                                End If
                                PlayIt("buzz3.wav", False, "BassStreamOther")
                            End If
                        ElseIf Team.Length / 3 = 4 Then
                            If e.KeyCode = Keys.F1 Then
                                skip.Visible = False
                                pressed = True
                                PlayerAnswering = 0
                                playagain.Visible = False
                                Button2.Visible = True
                                TextBox1.Visible = True
                                player1buzzer.BackColor = Color.Orange
                                If RandQuestions(1, CurrentQ) = "Sound" Then
                                    BASS_ChannelStop(BassStreamDbSound)
                                    _hGCFile.Free()
                                End If
                                If RandQuestions(1, CurrentQ) = "Conundrum" Or RandQuestions(1, CurrentQ) = "Spell" Then
                                    TextBox1.Focus()
                                End If
                                PlayIt("buzz1.wav", False, "BassStreamOther")
                            End If
                            ' Four players have their keys spread across the row: F1, F5, F9 and
                            ' F12.
                            If e.KeyCode = Keys.F5 Then
                                skip.Visible = False
                                pressed = True
                                PlayerAnswering = 1
                                playagain.Visible = False
                                Button2.Visible = True
                                TextBox1.Visible = True
                                player2buzzer.BackColor = Color.Orange
                                If RandQuestions(1, CurrentQ) = "Sound" Then
                                    BASS_ChannelStop(BassStreamDbSound)
                                    _hGCFile.Free()
                                End If
                                If RandQuestions(1, CurrentQ) = "Conundrum" Or RandQuestions(1, CurrentQ) = "Spell" Then
                                    TextBox1.Focus()
                                End If
                                PlayIt("buzz2.wav", False, "BassStreamOther")
                            End If
                            If e.KeyCode = Keys.F9 Then
                                skip.Visible = False
                                pressed = True
                                PlayerAnswering = 2
                                playagain.Visible = False
                                Button2.Visible = True
                                TextBox1.Visible = True
                                player3buzzer.BackColor = Color.Orange
                                If RandQuestions(1, CurrentQ) = "Sound" Then
                                    BASS_ChannelStop(BassStreamDbSound)
                                    _hGCFile.Free()
                                End If
                                If RandQuestions(1, CurrentQ) = "Conundrum" Or RandQuestions(1, CurrentQ) = "Spell" Then
                                    TextBox1.Focus()
                                End If
                                PlayIt("buzz3.wav", False, "BassStreamOther")
                            End If
                            If e.KeyCode = Keys.F12 Then
                                skip.Visible = False
                                pressed = True
                                PlayerAnswering = 3
                                playagain.Visible = False
                                Button2.Visible = True
                                TextBox1.Visible = True
                                player4buzzer.BackColor = Color.Orange
                                If RandQuestions(1, CurrentQ) = "Sound" Then
                                    BASS_ChannelStop(BassStreamDbSound)
                                    _hGCFile.Free()
                                End If
                                If RandQuestions(1, CurrentQ) = "Conundrum" Or RandQuestions(1, CurrentQ) = "Spell" Then
                                    TextBox1.Focus()
                                End If
                                PlayIt("buzz4.wav", False, "BassStreamOther")
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Shift submits the answer in both modes whenever the answer button is showing, but not
        ' while a typed answer is being written, where Shift makes a capital.
        If e.KeyCode = Keys.ShiftKey Then
            If Button2.Visible = True And Not TextBox1.Focused Then
                ' Passing Nothing works because Button2_Click reads neither argument.
                Button2_Click(Nothing, Nothing)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lets the digit keys 1, 2 and 3 toggle the three answer options, so pressing 1 twice leaves
    ''' option 1 unchecked. Conundrum questions are ignored here, since they are answered in the
    ''' text box.
    ''' </summary>
    Private Sub quizmain_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        If RandQuestions(1, CurrentQ) = "Conundrum" Then
            Exit Sub
        End If
        ' Keys.D1 is 49, the character code of "1", so Asc of the typed character can be compared
        ' with the Keys values directly.
        If Asc(e.KeyChar) = Keys.D1 Then
            If RadioButton1.Checked = True Then
                RadioButton1.Checked = False
                Exit Sub
            End If
            If RadioButton1.Checked = False Then
                RadioButton1.Checked = True
                Exit Sub
            End If
        ElseIf Asc(e.KeyChar) = Keys.D2 Then
            If RadioButton2.Checked = True Then
                RadioButton2.Checked = False
                Exit Sub
            End If
            If RadioButton2.Checked = False Then
                RadioButton2.Checked = True
                Exit Sub
            End If
        ElseIf Asc(e.KeyChar) = Keys.D3 Then
            If RadioButton3.Checked = True Then
                RadioButton3.Checked = False
                Exit Sub
            Else
                If RadioButton3.Checked = False Then
                    RadioButton3.Checked = True

                End If
            End If
        Else
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Prepares the FFF screen: it builds FFFheader and the button labels, and sizes and spaces one
    ''' buzzer button per player while hiding the rest. All buttons take the width of the widest so
    ''' the even spacing works. Only 2, 3 or 4 players are handled; any other count leaves FFFheader
    ''' unchanged and every buzzer hidden.
    ''' </summary>
    Private Sub DoFFFheader()

        Dim gap, playercount, buttonwidth As Integer


        If Team.Length / 3 = 2 Then
            FFFheader = Team(0, 0) & " [F1]" & vbCrLf & Team(0, 1) & " [F12]"
        End If
        If Team.Length / 3 = 3 Then
            FFFheader = Team(0, 0) & " [F1]" & vbCrLf & Team(0, 1) & " [F7]" & vbCrLf & Team(0, 2) & " [F12]"
        End If
        If Team.Length / 3 = 4 Then
            FFFheader = Team(0, 0) & " [F1]" & vbCrLf & Team(0, 1) & " [F5]" & vbCrLf & Team(0, 2) & " [F9]" & vbCrLf & Team(0, 3) & " [F12]"
        End If

        Label1.Visible = False
        player1buzzer.Visible = False
        player2buzzer.Visible = False
        player3buzzer.Visible = False
        player4buzzer.Visible = False
        ' buzzcolor is the idle buzzer colour; Button2_Click restores it at each new question, and
        ' buzzing turns the button orange.
        buzzcolor = Color.NavajoWhite


        If Team.Length / 3 = 2 Then
            player1buzzer.Text = "Player1" & vbCrLf & Team(0, 0) & vbCrLf & "Use F1"
            player2buzzer.Text = "Player2" & vbCrLf & Team(0, 1) & vbCrLf & "Use F12"
            ToolTip1.SetToolTip(player1buzzer, "Press keyboard key F1")
            ToolTip1.SetToolTip(player2buzzer, "Press keyboard key F12")
            player1buzzer.BackColor = buzzcolor
            player2buzzer.BackColor = buzzcolor
            player1buzzer.Height = 55
            player2buzzer.Height = 55
            playercount = Team.Length / 3
            buttonwidth = player1buzzer.Width
            If player2buzzer.Width > buttonwidth Then buttonwidth = player2buzzer.Width
            player1buzzer.Width = buttonwidth
            player2buzzer.Width = buttonwidth
            ' The gap between and around the buttons. With Width 740, 3 buttons of width 100 give
            ' gap = (740 - 300) / 4 = 110, placing them at x = 110, 320 and 530.
            gap = CInt((Width - (buttonwidth * playercount)) / (playercount + 1))
            player1buzzer.Location = New Point(gap, 5)
            ' For two players with Width 740 and buttons 100 wide, gap = (740 - 200) / 3 = 180, so
            ' the buttons sit at x = 180 and 2 × 180 + 100 = 460, leaving 180 px on each side and
            ' between them.
            player2buzzer.Location = New Point((gap * playercount) + buttonwidth, 5)
            player1buzzer.Visible = True
            player2buzzer.Visible = True
        End If

        If Team.Length / 3 = 3 Then
            player1buzzer.Text = "Player1" & vbCrLf & Team(0, 0) & vbCrLf & "Use F1"
            player2buzzer.Text = "Player2" & vbCrLf & Team(0, 1) & vbCrLf & "Use F7"
            player3buzzer.Text = "Player3" & vbCrLf & Team(0, 2) & vbCrLf & "Use F12"

            ToolTip1.SetToolTip(player1buzzer, "Press keyboard key F1")
            ToolTip1.SetToolTip(player2buzzer, "Press keyboard key F7")
            ToolTip1.SetToolTip(player3buzzer, "Press keyboard key F12")
            player1buzzer.BackColor = buzzcolor
            player2buzzer.BackColor = buzzcolor
            player3buzzer.BackColor = buzzcolor
            player1buzzer.Height = 55
            player2buzzer.Height = 55
            player3buzzer.Height = 55
            playercount = Team.Length / 3
            buttonwidth = player1buzzer.Width
            If player2buzzer.Width > buttonwidth Then buttonwidth = player2buzzer.Width
            If player3buzzer.Width > buttonwidth Then buttonwidth = player3buzzer.Width
            player1buzzer.Width = buttonwidth
            player2buzzer.Width = buttonwidth
            player3buzzer.Width = buttonwidth
            gap = CInt((Width - (buttonwidth * playercount)) / (playercount + 1))
            player1buzzer.Location = New Point(gap, 5)
            ' Button k, counting from 1, lands at k gaps plus k - 1 button widths; for the second
            ' of three buttons playercount - 1 is 2.
            player2buzzer.Location = New Point((gap * (playercount - 1)) + buttonwidth, 5)
            player3buzzer.Location = New Point((gap * playercount) + buttonwidth * 2, 5)
            player1buzzer.Visible = True
            player2buzzer.Visible = True
            player3buzzer.Visible = True
        End If
        If Team.Length / 3 = 4 Then

            player1buzzer.Text = "Player1" & vbCrLf & Team(0, 0) & vbCrLf & "Use F1"
            player2buzzer.Text = "Player2" & vbCrLf & Team(0, 1) & vbCrLf & "Use F5"
            player3buzzer.Text = "Player3" & vbCrLf & Team(0, 2) & vbCrLf & "Use F9"
            player4buzzer.Text = "Player4" & vbCrLf & Team(0, 3) & vbCrLf & "Use F12"
            ToolTip1.SetToolTip(player1buzzer, "Press keyboard key F1")
            ToolTip1.SetToolTip(player2buzzer, "Press keyboard key F5")
            ToolTip1.SetToolTip(player3buzzer, "Press keyboard key F9")
            ToolTip1.SetToolTip(player4buzzer, "Press keyboard key F12")
            player1buzzer.BackColor = buzzcolor
            player2buzzer.BackColor = buzzcolor
            player3buzzer.BackColor = buzzcolor
            player4buzzer.BackColor = buzzcolor
            player1buzzer.Height = 55
            player2buzzer.Height = 55
            player3buzzer.Height = 55
            player4buzzer.Height = 55
            playercount = Team.Length / 3
            buttonwidth = player1buzzer.Width
            If player2buzzer.Width > buttonwidth Then buttonwidth = player2buzzer.Width
            If player3buzzer.Width > buttonwidth Then buttonwidth = player3buzzer.Width
            If player4buzzer.Width > buttonwidth Then buttonwidth = player4buzzer.Width
            player1buzzer.Width = buttonwidth
            player2buzzer.Width = buttonwidth
            player3buzzer.Width = buttonwidth
            player4buzzer.Width = buttonwidth
            ' For four players with Width 740 and buttons 100 wide, gap = (740 - 400) / 5 = 68,
            ' giving x = 68, 236, 404 and 572.
            gap = CInt((Width - (buttonwidth * playercount)) / (playercount + 1))
            player1buzzer.Location = New Point(gap, 5)
            ' With four players playercount - 2 is 2, so this is two gaps plus one width, and each
            ' of the next two buttons adds one more gap and width.
            player2buzzer.Location = New Point((gap * (playercount - 2)) + buttonwidth, 5)


            player3buzzer.Location = New Point((gap * (playercount - 1)) + buttonwidth * 2, 5)

            player4buzzer.Location = New Point((gap * playercount) + buttonwidth * 3, 5)
            player1buzzer.Visible = True
            player2buzzer.Visible = True
            player3buzzer.Visible = True
            player4buzzer.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Starts audio, resets the round to the first question and team, and sets up the screen for
    ''' the chosen mode. The Start form is closed here, and Button4_Click shows it again for another
    ''' round.
    ''' </summary>
    Private Sub quizmain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The library is registered before BASS_Init; device -1 selects the default output device
        ' at 44100 Hz, and every stream created later plays on it.
        BassNet.Registration("user@example.com", "YOUR-BASS-REGISTRATION-KEY")
        BASS_Init(-1, 44100, BASSInit.BASS_DEVICE_DEFAULT, IntPtr.Zero)

        ' PlayIt reads its sounds from this assembly, so this must be set before any sound is
        ' played.
        App = System.Reflection.Assembly.GetExecutingAssembly

        ' With KeyPreview the form's KeyDown and KeyPress handlers see keys before the focused
        ' control does, which the buzzers and digit shortcuts rely on.
        Me.KeyPreview = True
        Start.Close()
        CurrentTeam = 0
        CurrentQ = 0
        LastBonus = "B"
        PictureBox1.Visible = False
        GroupConundrum.Visible = False
        GroupAnswer.Visible = True
        SmoothProgressBar1.Visible = False
        If PLAYMODE = "FFF" Then
            ' This must run before the form is shown, because quizmain_Shown puts FFFheader into
            ' its rules message.
            DoFFFheader()
        End If
        If PLAYMODE = "ALT" Then
            player1buzzer.Visible = False
            player2buzzer.Visible = False
            player3buzzer.Visible = False
            player4buzzer.Visible = False
            Label1.Visible = True
            Label1.Text = Team(0, 0) & "'s turn."
        End If
        If PLAYMODE = "FFF" Then
            Label2.Text = "All players get ready to press your function keys. Press Start to continue."
        End If
        If PLAYMODE = "ALT" Then
            Label2.Text = "Questions selected, press Start."
        End If
        ' The caption drives Button2_Click: with "Start", the first click loads question 0.
        Button2.Text = "Start"
        Button4.Visible = False

        ' Clears the text, check and colour of every RadioButton inside a GroupBox on the form.
        Dim c As Object
        For Each c In Me.Controls
            If TypeOf c Is GroupBox Then
                Dim rb As Object
                For Each rb In c.Controls
                    If TypeOf rb Is RadioButton Then
                        rb.checked = False
                        rb.text = ""
                        rb.ForeColor = Color.DarkBlue
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Every step of a round passes through here, with the branch chosen by the button's caption.
    ''' "Results" opens the winners dialog, "Start" or "Next Question" shows question CurrentQ and
    ''' changes the caption to "Answer", and any other caption marks the current question. Marking
    ''' scores the player and handles streak bonuses, then either advances CurrentQ and sets "Next
    ''' Question" or, after the last question, ranks the players and sets "Results".
    ''' </summary>
    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
        Dim c As Object
        If Button2.Text = "Results" Then
            If PLAYMODE = "FFF" Then
                ' Uses the same maximum-score formula as Button1_Click and Button4_Click_1.
                maxbonuspoints = Math.Round((questions_per_team * (Team.Length / 3) / 4), 0) * 12
                winners.Text = "Mega Quiz Results [Out of a maximum of " & (questions_per_team * 4) * (Team.Length / 3) + maxbonuspoints & " points]"
            Else
                maxbonuspoints = Math.Round((questions_per_team / 4), 0) * 12
                winners.Text = "Mega Quiz Results [Out of a maximum of " & (questions_per_team * 4) + maxbonuspoints & " points]"
            End If
            winners.ShowDialog()
        Else

            If Button2.Text = "Start" Or Button2.Text = "Next Question" Then
                ' The bar starts full at CLOCKSECONDS; Timer2 rescales it to CLOCKSECONDS * 10 on
                ' its first tick.
                SmoothProgressBar1.Maximum = CLOCKSECONDS
                SmoothProgressBar1.Value = CLOCKSECONDS
                clockpoints = 0
                clockcount = 0
                outoftime = False
                ' answered and pressed apply to one question, so they are cleared before the new
                ' question can be answered or buzzed.
                answered = False
                pressed = False
                playagain.Visible = False
                Button2.Text = "Answer"
                If PLAYMODE = "FFF" Then
                    ' -1 means nobody has buzzed; marking with this value scores no one.
                    PlayerAnswering = -1
                    Button2.Visible = False
                    player1buzzer.BackColor = buzzcolor
                    player2buzzer.BackColor = buzzcolor
                    player3buzzer.BackColor = buzzcolor
                    player4buzzer.BackColor = buzzcolor
                End If

                If PLAYMODE = "ALT" Then
                    Button2.Visible = True
                End If

                ' Closes the clip stream left over from a previous Spell or Sound question.
                stream.Close()
                Dim b As Object
                For Each c In Me.Controls
                    If TypeOf c Is GroupBox Then
                        For Each b In c.Controls

                            If TypeOf b Is RadioButton Then
                                b.checked = False
                                b.text = ""
                                b.ForeColor = Color.DarkBlue
                            End If
                        Next
                    End If
                Next
                ' Disabled while the question and any clip load, so a click cannot mark a
                ' half-built question; the end of this branch enables it again.
                Button2.Enabled = False
                PictureBox1.Visible = False

                ' Column 2 holds the question text, and DoEvents paints it before the slower
                ' database load.
                Label3.Text = RandQuestions(2, CurrentQ)
                My.Application.DoEvents()


                If RandQuestions(1, CurrentQ) = "Question" Then
                    ' Column 0 names the question set, and vbProperCase capitalises each word of
                    ' it for the heading.
                    Label2.Text = StrConv(RandQuestions(0, CurrentQ), vbProperCase) & " - Multiple choice question."

                    GroupAnswer.Visible = True
                    GroupConundrum.Visible = False
                    PictureBox1.Visible = False
                    If AGAINSTTHECLOCK = True Then
                        SmoothProgressBar1.Visible = True
                        Timer2.Enabled = True
                        ' The tick sound loops until marking or Timer2 stops it.
                        PlayIt("tictoc.wav", True, "BassStreamTicToc") 'the ticks should loop
                    Else
                        SmoothProgressBar1.Visible = False
                    End If


                End If

                If RandQuestions(1, CurrentQ) = "Conundrum" Then
                    playagain.Visible = False
                    ' Hides all 31 small markers, 0 to 30; Timer4 shows marker 0 when the clock
                    ' starts and Timer1 one more on each tick.
                    For marker As Integer = 0 To 30
                        Clock1.SmallMarkers(marker).Visible = False
                    Next


                    Dim MixWords() As String
                    Dim SingleLetters() As Char
                    Dim w, A As Integer
                    Dim jumbleword As System.Text.StringBuilder


                    Label2.Text = StrConv(RandQuestions(0, CurrentQ), vbProperCase) & " - Solve the Conundrum."
                    GroupAnswer.Visible = False
                    GroupConundrum.Visible = True
                    conundrumtext.Text = ""
                    TextBox1.Text = ""
                    SmoothProgressBar1.Visible = False
                    If PLAYMODE = "FFF" Then
                        TextBox1.Visible = False
                    End If
                    If PLAYMODE = "ALT" Then
                        TextBox1.Visible = True
                    End If
                    ' we want to jumble the letters of every word in this piece of text so that its more challenging
                    'put the correct answer in a variable for later, convert to upper case just to make thing simple later on
                    CorrectConundrumText = UCase(Trim(RandQuestions(3, CurrentQ)))
                    ' split out the words for the rest of the route, using the 'space' character as the seperator
                    MixWords = Split(CorrectConundrumText, " ", -1, CompareMethod.Binary)
                    'Create a new StringBuilder for the new jumbled words, much faster than just building with + or &
                    jumbleword = New System.Text.StringBuilder
                    'go through words one by one, from the beginning (LBound) to the end (UBound)
                    For w = LBound(MixWords) To UBound(MixWords)
                        'if there is more than one word we need to add a space in while rebuilding it from the jumbled letters
                        If w > LBound(MixWords) And w <= UBound(MixWords) Then
                            jumbleword.Append(" ")
                        End If
                        'go through the words one letter at a time, convert the word into an array so that letters can be switched around
                        SingleLetters = CType(MixWords(w), Char())
                        'go through the array one letter at a time
                        For A = LBound(SingleLetters) To UBound(SingleLetters)
                            'store a random number in r that is within the number of characters there are
                            Dim r As Integer = CInt(Int(UBound(SingleLetters) * Rnd()))
                            'exchange the letters around SwapTemp represents the variable temp here
                            Dim SwapTemp As Char = SingleLetters(r)
                            ' r is at most UBound - 1, so the last letter moves only when its own
                            ' turn swaps it, and a one-letter word stays as it is. For "CAT"
                            ' UBound is 2 and r is 0 or 1, and the result can equal the original
                            ' word.
                            SingleLetters(r) = SingleLetters(A)
                            SingleLetters(A) = SwapTemp
                        Next
                        'append the reformatted word stored in SingleLetters
                        jumbleword.Append(SingleLetters)

                    Next
                    'make the jumbled word all one string
                    conundrumtext.Text = jumbleword.ToString
                    jumbleword = Nothing
                    TextBox1.Focus()
                    ' Timer4 starts the clock once BassStreamDbSound reports stopped; no clip is
                    ' loaded for a conundrum, so the clock starts on its first tick unless an
                    ' earlier clip is still playing.
                    Timer4.Enabled = True
                End If
                If RandQuestions(1, CurrentQ) = "Spell" Then
                    For marker As Integer = 0 To 30
                        Clock1.SmallMarkers(marker).Visible = False
                    Next

                    Label2.Text = StrConv(RandQuestions(0, CurrentQ), vbProperCase) & " - Spell the Word."

                    GroupAnswer.Visible = False
                    GroupConundrum.Visible = True
                    TextBox1.Text = ""
                    SmoothProgressBar1.Visible = False
                    If PLAYMODE = "FFF" Then
                        TextBox1.Visible = False
                    End If
                    If PLAYMODE = "ALT" Then
                        TextBox1.Visible = True
                    End If


                    ' A Spell answer also comes from column 3 and is compared the same way as a
                    ' conundrum.
                    CorrectConundrumText = UCase(Trim(RandQuestions(3, CurrentQ)))
                    conundrumtext.Text = ""
                    cdt = #5:20:00 PM#
                    utcDt = DateTime.UtcNow
                    ' The offset is the field-by-field difference between 5:20:00 and the current
                    ' UTC time, so the clock face shows 5:20:00. At 14:05:10 UTC it is 3 h, 15 min
                    ' and -10 s, which is 3:14:50, and 14:05:10 plus 3:14:50 is 17:20:00.
                    Clock1.UtcOffset = New TimeSpan(0, cdt.Hour - utcDt.Hour, cdt.Minute - utcDt.Minute, cdt.Second - utcDt.Second)


                    ' In FFF mode the text box stays hidden and unfocused until a player buzzes.
                    If PLAYMODE = "FFF" Then

                    Else
                        TextBox1.Focus()
                    End If
                    My.Application.DoEvents()
                    Dim conn As New OleDb.OleDbConnection
                    Dim cmd As OleDb.OleDbCommand
                    Dim reader As OleDb.OleDbDataReader
                    Dim imageresult() As Byte
                    Dim bytearraylength As Long
                    Dim storeit() As Byte
                    Try
                        ' Each question set is an OLE DB database file in the application's data
                        ' directory, named after column 0 with the .qz extension.
                        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\" & RandQuestions(0, CurrentQ) & ".qz;"
                        conn.Open()
                        cmd = conn.CreateCommand()
                        cmd.CommandText = "SELECT clip FROM questions WHERE seq = ?"
                        ' Column 7 is the row's seq number.
                        cmd.Parameters.AddWithValue("?", CInt(RandQuestions(7, CurrentQ)))
                        ' Only the first matching row is used; if no row matches, nothing plays
                        ' and Timer4 starts the clock once it sees the channel stopped.
                        reader = cmd.ExecuteReader()
                        If reader.Read() Then
                            imageresult = CType(reader(0), Byte())
                            stream = New System.IO.MemoryStream(imageresult)

                            bytearraylength = stream.Length
                            ' The clip is copied into an array of exactly its length and then
                            ' pinned, so its address stays fixed while BASS streams from it;
                            ' marking the question releases the pin.
                            ReDim storeit(bytearraylength - 1)
                            stream.Read(storeit, 0, bytearraylength)
                            stream.Close()

                            _hGCFile = System.Runtime.InteropServices.GCHandle.Alloc(storeit, Runtime.InteropServices.GCHandleType.Pinned)
                            BassStreamDbSound = BASS_StreamCreateFile(_hGCFile.AddrOfPinnedObject(), 0, bytearraylength, BASSFlag.BASS_SAMPLE_FLOAT)
                            ' The new stream has not played yet, so restart False still starts it
                            ' from the beginning.
                            BASS_ChannelPlay(BassStreamDbSound, False)

                        End If

                    Catch
                        ' Any failure while loading the clip abandons the question: what was
                        ' opened is released, timers and sounds stop, and only the skip button is
                        ' left, which then marks the question with no points gained.
                        MsgBox("Error opening Spell question from question set " & RandQuestions(0, CurrentQ) & vbCrLf & RandQuestions(2, CurrentQ), MsgBoxStyle.Information, "Faulty question Set...")
                        If reader IsNot Nothing Then reader.Close()
                        conn.Close()
                        If cmd IsNot Nothing Then cmd.Dispose()
                        conn.Dispose()
                        Timer2.Enabled = False
                        SmoothProgressBar1.Visible = False
                        skip.Visible = True
                        Button2.Visible = False
                        BASS_ChannelStop(BassStreamDbSound)
                        BASS_ChannelStop(BassStreamTicToc)
                        Exit Sub
                    End Try
                    ' This runs only after a successful load; the Catch path releases these
                    ' objects itself.
                    reader.Close()
                    conn.Close()
                    cmd.Dispose()
                    conn.Dispose()
                    ' The clock waits for the spoken clip, because Timer4 starts it only after the
                    ' clip finishes.
                    Timer4.Enabled = True
                End If




                If RandQuestions(1, CurrentQ) = "Picture" Then
                    GroupAnswer.Visible = True
                    GroupConundrum.Visible = False
                    If AGAINSTTHECLOCK = True Then
                        Timer2.Enabled = True
                        SmoothProgressBar1.Visible = True
                        PlayIt("tictoc.wav", True, "BassStreamTicToc") 'the ticks should loop
                    Else
                        SmoothProgressBar1.Visible = False
                    End If
                    Dim conn As New OleDb.OleDbConnection
                    Dim cmd As OleDb.OleDbCommand
                    Dim reader As OleDb.OleDbDataReader
                    Dim imageresult() As Byte
                    ' This local stream hides the form's stream field, so the picture's stream is
                    ' not the one closed at the next question.
                    Dim stream As System.IO.MemoryStream
                    Dim bit As Bitmap
                    Try
                        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\" & RandQuestions(0, CurrentQ) & ".qz;"
                        conn.Open()
                        cmd = conn.CreateCommand()
                        cmd.CommandText = "SELECT clip FROM questions WHERE seq = ?"
                        cmd.Parameters.AddWithValue("?", CInt(RandQuestions(7, CurrentQ)))
                        reader = cmd.ExecuteReader()
                        If reader.Read() Then
                            imageresult = CType(reader(0), Byte())
                            stream = New System.IO.MemoryStream(imageresult)
                            bit = New Bitmap(stream)
                            ' stream stays open: the bitmap reads from it for as long as it is shown.
                            PictureBox1.Image = bit
                        End If
                    Catch
                        MsgBox("Error opening picture question from question set " & RandQuestions(0, CurrentQ) & vbCrLf & RandQuestions(2, CurrentQ), MsgBoxStyle.Information, "Faulty question Set...")
                        If reader IsNot Nothing Then reader.Close()
                        conn.Close()
                        If cmd IsNot Nothing Then cmd.Dispose()
                        conn.Dispose()
                        Timer2.Enabled = False
                        SmoothProgressBar1.Visible = False
                        BASS_ChannelStop(BassStreamTicToc)
                        skip.Visible = True
                        Button2.Visible = False
                        Exit Sub
                    End Try
                    reader.Close()
                    conn.Close()
                    cmd.Dispose()
                    conn.Dispose()
                    ' Zoom scales the image to fit the box while keeping its proportions.
                    PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                    PictureBox1.Visible = True
                    Label2.Text = StrConv(RandQuestions(0, CurrentQ), vbProperCase) & " - Picture Question."
                End If
                If RandQuestions(1, CurrentQ) = "Sound" Then
                    Label2.Text = StrConv(RandQuestions(0, CurrentQ), vbProperCase) & " - Music Question."

                    GroupAnswer.Visible = True
                    GroupConundrum.Visible = False
                    PictureBox1.Visible = False

                    ' Paints the heading before the database load.
                    My.Application.DoEvents()
                    Dim conn As New OleDb.OleDbConnection
                    Dim cmd As OleDb.OleDbCommand
                    Dim reader As OleDb.OleDbDataReader
                    Dim imageresult() As Byte
                    Dim bytearraylength As Long
                    Dim storeit() As Byte


                    Try
                        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\" & RandQuestions(0, CurrentQ) & ".qz;"
                        conn.Open()
                        cmd = conn.CreateCommand()
                        cmd.CommandText = "SELECT clip FROM questions WHERE seq = ?"
                        cmd.Parameters.AddWithValue("?", CInt(RandQuestions(7, CurrentQ)))
                        reader = cmd.ExecuteReader()
                        If reader.Read() Then
                            imageresult = CType(reader(0), Byte())

                            ' Unlike the Picture branch, this uses the form's stream field.
                            stream = New System.IO.MemoryStream(imageresult)
                            bytearraylength = stream.Length
                            ReDim storeit(bytearraylength - 1)
                            stream.Read(storeit, 0, bytearraylength)
                            stream.Close()

                            _hGCFile = System.Runtime.InteropServices.GCHandle.Alloc(storeit, Runtime.InteropServices.GCHandleType.Pinned)
                            BassStreamDbSound = BASS_StreamCreateFile(_hGCFile.AddrOfPinnedObject(), 0, bytearraylength, BASSFlag.BASS_SAMPLE_FLOAT)
                            BASS_ChannelPlay(BassStreamDbSound, False)
                            If AGAINSTTHECLOCK = True Then
                                ' When timed, the tick loop waits for the clip: Timer3 starts it
                                ' once the clip stops, while the countdown bar below starts
                                ' straight away.
                                Timer3.Enabled = True
                            End If

                        End If

                    Catch
                        MsgBox("Error opening Music question from question set " & RandQuestions(0, CurrentQ) & vbCrLf & RandQuestions(2, CurrentQ), MsgBoxStyle.Information, "Faulty question Set...")
                        If reader IsNot Nothing Then reader.Close()
                        conn.Close()
                        If cmd IsNot Nothing Then cmd.Dispose()
                        conn.Dispose()
                        Timer2.Enabled = False
                        SmoothProgressBar1.Visible = False
                        skip.Visible = True
                        Button2.Visible = False
                        BASS_ChannelStop(BassStreamDbSound)
                        BASS_ChannelStop(BassStreamTicToc)
                        Exit Sub
                    End Try
                    reader.Close()
                    conn.Close()
                    cmd.Dispose()
                    conn.Dispose()
                    If AGAINSTTHECLOCK = True Then
                        SmoothProgressBar1.Visible = True
                        Timer2.Enabled = True

                    Else
                        SmoothProgressBar1.Visible = False

                    End If
                End If


                If PLAYMODE = "FFF" Then
                    Label1.Text = FFFheader
                    ' In FFF mode the skip button lets the host move on when nobody buzzes; a buzz
                    ' hides it again.
                    skip.Visible = True
                End If
                If PLAYMODE = "ALT" Then
                    Label1.Text = Team(0, CurrentTeam) & "'s turn."
                    skip.Visible = False
                End If

                ' CurrentQ is zero-based and total_q is the index of the last question, so both
                ' get 1 added for display.
                Text = "Question " & CurrentQ + 1 & " of " & total_q + 1

                ' Columns 3 to 5 hold the three options; for typed questions column 3 is the
                ' answer, but the option group is hidden then.
                RadioButton1.Text = RandQuestions(3, CurrentQ)
                RadioButton2.Text = RandQuestions(4, CurrentQ)
                RadioButton3.Text = RandQuestions(5, CurrentQ)


                Button2.Enabled = True
            Else

                ' Marking starts at zero points; each question type sets qpoints below, and
                ' scoring uses it afterwards.
                qpoints = 0


                If RandQuestions(1, CurrentQ) = "Conundrum" Then
                    ' Every timer and the clock are stopped first so none of them can submit again
                    ' during marking.
                    Timer1.Enabled = False
                    Timer3.Enabled = False
                    Timer4.Enabled = False
                    Clock1.Running = False
                    'here is the fix for continue playing sound
                    BASS_ChannelStop(BassStreamClockSound)
                    ' Only a match that is exact apart from case scores, and it is always a flat 4
                    ' points with no time bonus.
                    If LCase(TextBox1.Text) = LCase(CorrectConundrumText) Then
                        PlayIt("right.wav", False, "BassStreamOther")
                        qpoints = 4
                        Label3.Text = "Correct, the answer is '" & CorrectConundrumText

                    Else

                        PlayIt("wrong.wav", False, "BassStreamOther")
                        Label3.Text = "Wrong, the answer was " & CorrectConundrumText
                    End If
                    conundrumtext.Text = CorrectConundrumText
                Else
                    If RandQuestions(1, CurrentQ) = "Spell" Then
                        Timer1.Enabled = False
                        Timer3.Enabled = False
                        Timer4.Enabled = False
                        Clock1.Running = False
                        'here is the fix for continue playing sound
                        BASS_ChannelStop(BassStreamClockSound)
                        playagain.Visible = False
                        BASS_ChannelStop(BassStreamDbSound)
                        ' IsAllocated guards against freeing a handle that was never pinned or is
                        ' already free, which GCHandle.Free rejects with an exception.
                        If _hGCFile.IsAllocated Then _hGCFile.Free()
                        If LCase(TextBox1.Text) = LCase(CorrectConundrumText) Then
                            PlayIt("right.wav", False, "BassStreamOther")
                            qpoints = 4
                            Label3.Text = "Correct, the answer is '" & CorrectConundrumText

                        Else

                            PlayIt("wrong.wav", False, "BassStreamOther")
                            Label3.Text = "Wrong, the answer was " & CorrectConundrumText
                        End If
                        conundrumtext.Text = CorrectConundrumText
                    Else




                        'check to see if any answer has been selected
                        Dim f As Integer = 0
                        Dim b As Object
                        For Each c In Me.Controls
                            If TypeOf c Is GroupBox Then
                                For Each b In c.Controls
                                    If TypeOf b Is RadioButton Then
                                        ' Counts checked options across every GroupBox; f is only
                                        ' tested for zero.
                                        If b.checked = True Then f = f + 1
                                    End If
                                Next
                            End If
                        Next


                        ' if they havnt selected an answer and the questions not timed out then continue to the quiz
                        If outoftime = False Then
                            ' Returning here leaves answered False and the caption "Answer", so
                            ' the player can pick an option and submit again.
                            If f = 0 Then
                                If PLAYMODE = "FFF" Then
                                    MsgBox(Team(0, PlayerAnswering) & " has not selected an answer!")
                                End If
                                If PLAYMODE = "ALT" Then
                                    MsgBox(Team(0, CurrentTeam) & " has not selected an answer!")
                                End If

                                Exit Sub
                            End If
                        End If


                        'check to see if this person has answered the question already
                        If answered = True Then
                            If PLAYMODE = "ALT" Then
                                MsgBox(Team(0, CurrentTeam) & " has already answered this question!")

                            End If
                            If PLAYMODE = "FFF" Then
                                MsgBox(Team(0, PlayerAnswering) & " has already answered this question!")
                            End If
                        End If


                        ' Marking the question as answered also closes the buzzers in KeyDown.
                        answered = True


                        If AGAINSTTHECLOCK = True Then
                            Timer2.Enabled = False
                            Timer3.Enabled = False
                            Timer4.Enabled = False
                            BASS_ChannelStop(BassStreamTicToc)
                            ' Converts the remaining time to points. Timer2 keeps Maximum at
                            ' CLOCKSECONDS * 10 and Value at that minus the ticks counted, so with
                            ' CLOCKSECONDS = 20 and 50 ticks gone, (150 + 20) / 200 × 4 = 3.4,
                            ' which rounds to 3. At the limit Value is 0, giving 0.4, which rounds
                            ' to 0.
                            clockpoints = Math.Round(((SmoothProgressBar1.Value + CLOCKSECONDS) / SmoothProgressBar1.Maximum) * 4, 0)

                            ' An answer given in time is worth at least 1 point. A result of 0.5
                            ' or less rounds to 0 and is raised here, while 190 ticks gone gives
                            ' (10 + 20) / 200 × 4 = 0.6, which already rounds to 1.
                            If clockpoints = 0 And outoftime = False Then
                                clockpoints = 1
                            End If
                        End If


                        If RandQuestions(1, CurrentQ) = "Sound" Then
                            BASS_ChannelStop(BassStreamDbSound)
                            ' Releases the pinned clip once the music has stopped.
                            If _hGCFile.IsAllocated Then _hGCFile.Free()
                        End If

                        ' Column 6 holds the number of the correct option, 1 to 3, and that option
                        ' is shown in red whatever was chosen.
                        If RandQuestions(6, CurrentQ) = 1 Then RadioButton1.ForeColor = Color.Red
                        If RandQuestions(6, CurrentQ) = 2 Then RadioButton2.ForeColor = Color.Red
                        If RandQuestions(6, CurrentQ) = 3 Then RadioButton3.ForeColor = Color.Red

                        My.Application.DoEvents()
                        ' Column 8 is optional text shown after marking, and it replaces the
                        ' question text when present.
                        If RandQuestions(8, CurrentQ) <> "" Then Label3.Text = RandQuestions(8, CurrentQ)

                        ' A correct pick earns clockpoints when timed and 4 otherwise; qpoints
                        ' stays 0 for a wrong pick or no pick.
                        If RandQuestions(6, CurrentQ) = 1 And RadioButton1.Checked = True Then
                            If AGAINSTTHECLOCK = True Then
                                qpoints = clockpoints
                            Else
                                qpoints = 4
                            End If
                            PlayIt("right.wav", False, "BassStreamOther")
                        End If
                        If RandQuestions(6, CurrentQ) = 2 And RadioButton2.Checked = True Then
                            If AGAINSTTHECLOCK = True Then
                                qpoints = clockpoints
                            Else
                                qpoints = 4
                            End If
                            PlayIt("right.wav", False, "BassStreamOther")
                        End If
                        If RandQuestions(6, CurrentQ) = 3 And RadioButton3.Checked = True Then
                            If AGAINSTTHECLOCK = True Then
                                qpoints = clockpoints
                            Else
                                qpoints = 4
                            End If
                            PlayIt("right.wav", False, "BassStreamOther")
                        End If

                        If qpoints = 0 Then
                            PlayIt("wrong.wav", False, "BassStreamOther")
                        End If
                    End If
                End If


                ' check for bonuses

                Dim scoringplayer As Integer = 0
                ' In FFF mode a player who buzzed and then gained nothing loses 4 points.
                If PLAYMODE = "FFF" And qpoints = 0 And pressed = True Then
                    qpoints = -4
                End If
                If PLAYMODE = "FFF" Then
                    ' Nobody buzzed, so nobody is scored and control jumps straight to the
                    ' end-of-quiz check.
                    If PlayerAnswering = -1 Then
                        GoTo CheckEnd
                    End If
                    scoringplayer = PlayerAnswering
                End If
                If PLAYMODE = "ALT" Then scoringplayer = CurrentTeam
                ' Finds the scoring player's column by name; if two players share a name, the
                ' first match is updated.
                For t As Integer = 0 To Team.Length / 3 - 1
                    If Team(0, scoringplayer) = Team(0, t) Then

                        If qpoints > 0 Then
                            ' Row 2 counts consecutive scoring answers.
                            Team(2, t) = CStr(CDbl(Team(2, t)) + 1)
                        End If
                        ' Every fourth scoring answer in a row gives a bonus round and restarts
                        ' the count: answers scoring 4, 3, 4 and 2 take the count to 1, 2, 3 and
                        ' 4, and at 4 it returns to 0.
                        If CDbl(Team(2, t)) >= 4 Then
                            Team(2, t) = "0"

                            ' Bonus dialogs alternate: LastBonus starts at "B", so the first bonus
                            ' goes to bonus, the next to bonus2, and so on.
                            If LastBonus = "A" Then
                                LastBonus = "B"
                                bonus2.ShowDialog()
                            Else
                                LastBonus = "A"
                                bonus.ShowDialog()
                            End If
                        End If
                        ' Scores are kept as strings in row 1, and the question's points are added
                        ' after any bonus dialog closes.
                        Team(1, t) = CStr(CDbl(Team(1, t)) + qpoints)

                        ' Any answer that gains nothing, including the FFF penalty, breaks the
                        ' run.
                        If qpoints <= 0 Then
                            Team(2, t) = "0"
                        End If
                        Exit For
                    End If
                Next

CheckEnd:
                ' The quiz ends once the question just marked had the last index, total_q.
                If CurrentQ + 1 >= total_q + 1 Then
                    quizfinished = True
                    PlayIt("gong.wav", False, "BassStreamOther")
                    ' Names and scores are copied into parallel arrays so they can be sorted
                    ' together.
                    Dim scores(Team.Length / 3 - 1) As Integer
                    Dim strTeamName(Team.Length / 3 - 1) As String

                    For t As Integer = 0 To Team.Length / 3 - 1
                        strTeamName(t) = Team(0, t)
                        scores(t) = CInt(Team(1, t))
                    Next
                    Dim myReverser As IComparer = New myReverserClass
                    ' Sorting scores with strTeamName as the items keeps each name beside its
                    ' score, and the reversing comparer puts the highest first.
                    Array.Sort(scores, strTeamName, myReverser)


                    ' -999 sits below ordinary scores, so the first position opens rank 1.
                    Dim oldscore As Integer = -999
                    Dim ranktext As String = ""
                    Dim rankcount As Integer = 0
                    Dim jointtext As String = ""
                    Label1.ForeColor = Color.Black
                    Label1.Text = "Final scores" & vbCrLf


                    For pos As Integer = 0 To scores.Length - 1
                        If pos + 1 > Team.Length / 3 Then Exit For
                        ' Equal scores share a rank marked "Joint", and the next different score
                        ' takes the following rank: scores 30, 30 and 20 give "1st", "Joint 1st"
                        ' and "2nd".
                        If scores(pos) = oldscore Then
                            jointtext = "Joint "
                        Else
                            rankcount = rankcount + 1
                            jointtext = ""
                        End If
                        ' The suffix follows the last digit: 4 to 9 and 0 get "th", and the lines
                        ' below cover 1 to 3 and the ranks ending in 1, 2 or 3 up to 93, with 11,
                        ' 12 and 13 kept as "th".
                        If Microsoft.VisualBasic.Right(CStr(rankcount), 1) > 3 Or Microsoft.VisualBasic.Right(CStr(rankcount), 1) = 0 Then ranktext = jointtext & CStr(rankcount) & "th "
                        If rankcount = 1 Then ranktext = jointtext & "1st "
                        If rankcount = 2 Then ranktext = jointtext & "2nd "
                        If rankcount = 3 Then ranktext = jointtext & "3rd "
                        If rankcount = 11 Then ranktext = jointtext & "11th "
                        If rankcount = 12 Then ranktext = jointtext & "12th "
                        If rankcount = 13 Then ranktext = jointtext & "13th "
                        If rankcount = 21 Then ranktext = jointtext & "21st "
                        If rankcount = 22 Then ranktext = jointtext & "22nd "
                        If rankcount = 23 Then ranktext = jointtext & "23rd "
                        If rankcount = 31 Then ranktext = jointtext & "31st "
                        If rankcount = 32 Then ranktext = jointtext & "32nd "
                        If rankcount = 33 Then ranktext = jointtext & "33rd "
                        If rankcount = 41 Then ranktext = jointtext & "41st "
                        If rankcount = 42 Then ranktext = jointtext & "42nd "
                        If rankcount = 43 Then ranktext = jointtext & "43rd "
                        If rankcount = 51 Then ranktext = jointtext & "51st "
                        If rankcount = 52 Then ranktext = jointtext & "52nd "
                        If rankcount = 53 Then ranktext = jointtext & "53rd "
                        If rankcount = 61 Then ranktext = jointtext & "61st "
                        If rankcount = 62 Then ranktext = jointtext & "62nd "
                        If rankcount = 63 Then ranktext = jointtext & "63rd "
                        If rankcount = 71 Then ranktext = jointtext & "71st "
                        If rankcount = 72 Then ranktext = jointtext & "72nd "
                        If rankcount = 73 Then ranktext = jointtext & "73rd "
                        If rankcount = 81 Then ranktext = jointtext & "81st "
                        If rankcount = 82 Then ranktext = jointtext & "82nd "
                        If rankcount = 83 Then ranktext = jointtext & "83rd "
                        If rankcount = 91 Then ranktext = jointtext & "91st "
                        If rankcount = 92 Then ranktext = jointtext & "92nd "
                        If rankcount = 93 Then ranktext = jointtext & "93rd "

                        ' The score is remembered so the next position can detect a tie.
                        oldscore = scores(pos)
                        If PLAYMODE = "FFF" Then
                            maxbonuspoints = Math.Round((questions_per_team * (Team.Length / 3) / 4), 0) * 12
                            If scores(pos) > 0 Then
                                ' The percentage uses the same maximum as the results title, so
                                ' 108 points out of 216 gives 50%; totals of zero or less show no
                                ' percentage.
                                winnertextarray(pos) = ranktext & strTeamName(pos) & " with " & scores(pos) & " points. " & Math.Round(scores(pos) / ((questions_per_team * 4) * (Team.Length / 3) + maxbonuspoints) * 100, 0) & "%"
                            Else
                                winnertextarray(pos) = ranktext & strTeamName(pos) & " with " & scores(pos) & " points."
                            End If
                        Else
                            maxbonuspoints = Math.Round((questions_per_team / 4), 0) * 12
                            If scores(pos) > 0 Then
                                winnertextarray(pos) = ranktext & strTeamName(pos) & " with " & scores(pos) & " points. " & Math.Round((scores(pos) / ((questions_per_team * 4) + maxbonuspoints)) * 100, 0) & "%"
                            Else
                                winnertextarray(pos) = ranktext & strTeamName(pos) & " with " & scores(pos) & " points."
                            End If
                        End If

                        ' Keeps winnertextarray at one entry per player, with Preserve keeping the
                        ' lines already written.
                        ReDim Preserve winnertextarray(Team.Length / 3 - 1)
                    Next
                    ' Reports the last question the same way the non-final branch below does.
                    If PLAYMODE = "FFF" And pressed = False Then Label2.Text = "No points scored." Else Label2.Text = Team(0, scoringplayer) & " scored " & qpoints & " points (total " & Team(1, scoringplayer) & ")"

                    ' With the caption "Results" the next click opens the winners dialog, and
                    ' Button4 now offers another round.
                    Button2.Text = "Results"
                    Button4.Visible = True
                    Label1.Text = "End of Quiz - Press Results"

                Else

                    If PLAYMODE = "FFF" Then
                        If pressed = True Then
                            Label2.Text = Team(0, scoringplayer) & " scored " & qpoints & " points (total " & Team(1, scoringplayer) & ")"
                        Else
                            Label2.Text = "No points scored."
                        End If
                    End If
                    If PLAYMODE = "ALT" Then Label2.Text = Team(0, scoringplayer) & " scored " & qpoints & " points (total " & Team(1, scoringplayer) & ")"

                    ' CurrentQ advances only when the quiz continues; the next "Next Question"
                    ' click loads this index.
                    CurrentQ = CurrentQ + 1

                    Button2.Text = "Next Question"
                    If PLAYMODE = "ALT" Then
                        ' Turns pass in Team order and wrap around: with three players, after
                        ' index 2 the value becomes -1, so index 0 goes next.
                        If scoringplayer + 1 > Team.Length / 3 - 1 Then scoringplayer = -1
                        Label1.Text = Team(0, scoringplayer + 1) & ", your turn next, click Next Question."
                        CurrentTeam = scoringplayer + 1
                    End If
                End If
            End If


        End If
    End Sub

    ''' <summary>
    ''' Starts another round: after the same results prompt as Button1_Click, it stops all audio,
    ''' reopens the Start form with every player's name added to its list, and closes this form.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button4.Click
        Dim sure As DialogResult
        If quizfinished = True Then
            If resultsshown = False Then
                sure = MessageBox.Show("Show the results before playing another round?", "Results not viewed...", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If sure = DialogResult.Yes Then
                    If PLAYMODE = "FFF" Then
                        maxbonuspoints = Math.Round((questions_per_team * (Team.Length / 3) / 4), 0) * 12
                        winners.Text = "Mega Quiz Results [Out of a maximum of " & (questions_per_team * 4) * (Team.Length / 3) + maxbonuspoints & " points]"
                    Else
                        maxbonuspoints = Math.Round((questions_per_team / 4), 0) * 12
                        winners.Text = "Mega Quiz Results [Out of a maximum of " & (questions_per_team * 4) + maxbonuspoints & " points]"
                    End If
                    winners.ShowDialog()
                    Exit Sub
                End If
            End If
        End If
        Dim c As Integer
        winners.Close()
        BASS_ChannelStop(BassStreamTicToc)
        BASS_ChannelStop(BassStreamDbSound)
        BASS_ChannelStop(BassStreamOther)
        BASS_ChannelStop(BassStreamClockSound)
        Start.Show()

        ' Items.Add appends, so the names are added after whatever ListBox1 already holds.
        For c = 0 To Team.Length / 3 - 1
            Start.ListBox1.Items.Add(Team(0, c))
        Next


        Close()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the text box submits a typed answer; TextBox1_KeyPress swallows the Enter
        ' character itself.
        If e.KeyCode = Keys.Enter Then
            Button2_Click(Nothing, Nothing)
        End If
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Opens EnlargePic as a modal dialog.
        EnlargePic.ShowDialog()
    End Sub

    Private Sub quizmain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown runs after Load, so FFFheader is already built for this rules message.
        If PLAYMODE = "FFF" Then
            MsgBox("In this game all players answer questions together by pressing their function keyboard key, as shown at the top of the quiz screen and below." & vbCrLf & vbCrLf & "First player to press their key wins the chance to answer the question. Beware, if you get the answer wrong you will loose points!" & vbCrLf & vbCrLf & "Players, press these keys to answer:" & vbCrLf & FFFheader, MsgBoxStyle.Information, "Players Play Together...")
        End If
    End Sub

    ''' <summary>
    ''' Moves on without an answer. Flagging the question as out of time skips the "not selected"
    ''' prompt, then Button2_Click marks it; in FFF mode with nobody buzzed PlayerAnswering is -1,
    ''' so no one is scored.
    ''' </summary>
    Private Sub skip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skip.Click
        BASS_ChannelStop(BassStreamTicToc)
        outoftime = True
        Timer2.Enabled = False
        Button2.Visible = True
        Button2.Enabled = True
        skip.Visible = False
        Button2_Click(Nothing, Nothing)
    End Sub
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            ' Marking the Enter character as handled stops the text box acting on it; the KeyDown
            ' handler has already submitted.
            e.Handled = True
        End If

    End Sub
    Private Sub playagain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles playagain.Click

        ' Plays the Spell clip again without the restart flag, then returns focus to the text box
        ' so typing can go on.
        BASS_ChannelPlay(BassStreamDbSound, False)
        TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Advances the conundrum clock one step per tick and shows one more small marker each time. At
    ''' 30 steps it sets the face to 5:20:30, stops the clock and its music, and submits the answer
    ''' as it stands.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        mysecs = mysecs + 1
        ' Here mysecs runs from 1 to 30, within the 31 markers hidden when the question was shown.
        Clock1.SmallMarkers(mysecs).Visible = True

        If mysecs >= 30 Then
            Timer1.Enabled = False

            cdt = #5:20:30 PM#
            utcDt = DateTime.UtcNow
            Clock1.UtcOffset = New TimeSpan(0, cdt.Hour - utcDt.Hour, cdt.Minute - utcDt.Minute,
                                            cdt.Second - utcDt.Second)
            BASS_ChannelStop(BassStreamClockSound)
            Clock1.Running = False
            ' With the caption "Answer" this marks the typed text; in FFF mode with nobody buzzed,
            ' no one is scored.
            Button2_Click(Nothing, Nothing)

        End If

    End Sub

    ''' <summary>
    ''' Countdown for timed questions, one step per tick and CLOCKSECONDS * 10 steps in all, shown
    ''' as a bar that empties. When it runs out, the tick loop stops and the question is flagged out
    ''' of time and submitted.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        clockcount = clockcount + 1
        SmoothProgressBar1.Maximum = CLOCKSECONDS * 10
        SmoothProgressBar1.Value = (CLOCKSECONDS * 10) - clockcount
        If clockcount >= CLOCKSECONDS * 10 Then
            BASS_ChannelStop(BassStreamTicToc)
            Try
                ' Releases the pin from the last PlayIt call; Free throws if the handle is not
                ' allocated, and the empty Catch ignores that.
                _hGCFileOther.Free()
            Catch

            End Try
            outoftime = True
            Timer2.Enabled = False
            Button2.Visible = True
            ' Hiding skip stops it from submitting a second time.
            skip.Visible = False
            Button2_Click(Nothing, Nothing)
        End If
    End Sub


    ''' <summary>
    ''' Polls until the music clip has stopped, then starts the looping tick sound once and switches
    ''' itself off.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick

        If BASS_ChannelIsActive(BassStreamDbSound) = BASSActive.BASS_ACTIVE_STOPPED Then
            PlayIt("tictoc.wav", True, "BassStreamTicToc")
            Timer3.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Waits for any clip on BassStreamDbSound to stop, then starts the 30-step clock: the face is
    ''' set to 5:20:00, marker 0 is shown, Timer1 runs and the clock music plays. For Spell
    ''' questions the replay button appears only at this point.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        If BASS_ChannelIsActive(BassStreamDbSound) = BASSActive.BASS_ACTIVE_STOPPED Then
            cdt = #5:20:00 PM#
            utcDt = DateTime.UtcNow
            Clock1.UtcOffset = New TimeSpan(0, cdt.Hour - utcDt.Hour, cdt.Minute - utcDt.Minute, cdt.Second - utcDt.Second)
            Clock1.Running = True
            mysecs = 0

            Clock1.SmallMarkers(mysecs).Visible = True

            Timer1.Enabled = True
            PlayIt("clockmusic.wav", False, "BassStreamClockSound")
            If RandQuestions(1, CurrentQ) = "Spell" Then
                playagain.Visible = True
            End If

            Timer4.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Comparer for Array.Sort that swaps its arguments, so scores come out highest first;
    ''' CaseInsensitiveComparer compares non-string values such as integers in their usual order.
    ''' </summary>
    Public Class myReverserClass
        Implements IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Return New CaseInsensitiveComparer().Compare(y, x)
        End Function
    End Class
End Class

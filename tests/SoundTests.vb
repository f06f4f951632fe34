''' <summary>The sound clip editor (wfExample), opened by the set editor's Add Sound, and the editor's Play.</summary>
Public Class SoundTests

    ''' <summary>
    ''' The encoded clip is expected at this temp-folder path. Run deletes it first, so the
    ''' File.Exists and ReadAllBytes checks only see a file made by the current test.
    ''' </summary>
    Private Shared ReadOnly Clip As String = Path.GetTempPath() & "MQ_tmp.mp3"

    ''' <summary>
    ''' Returns the application's default Edit form instance, so every call within a test reaches
    ''' the same set editor that Run opens.
    ''' </summary>
    Private Shared Function Ed() As Edit
        Return Global.Quiz.My.MyProject.Forms.Edit
    End Function

    ''' <summary>A 16-bit mono 440 Hz WAV in the test folder; amp(t) is its loudness at t seconds.</summary>
    Private Shared Function Wav(ByVal name As String, ByVal rate As Integer, ByVal seconds As Double, ByVal amp As Func(Of Double, Double)) As String
        ' n is the sample count. For example, 22050 Hz for 2 seconds gives 44100 samples, which is
        ' 88200 data bytes at two bytes each.
        Dim file = Path.Combine(Sets.Folder, name), n = CInt(rate * seconds)
        Using w As New BinaryWriter(New FileStream(file, FileMode.Create))
            ' Standard RIFF/WAVE header. The RIFF size is the 36 header bytes that follow it plus
            ' the data, so 88236 for the example above; a 16-byte fmt chunk comes next.
            w.Write("RIFF".ToCharArray()) : w.Write(36 + n * 2) : w.Write("WAVEfmt ".ToCharArray()) : w.Write(16)
            ' The format fields are, in order: PCM (1), one channel, sample rate, byte rate of
            ' rate*2, block align 2 and 16 bits per sample. These match the two-byte mono samples
            ' written below.
            w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(rate) : w.Write(rate * 2) : w.Write(CShort(2)) : w.Write(CShort(16))
            w.Write("data".ToCharArray()) : w.Write(n * 2)
            For i = 0 To n - 1
                ' Each sample is a 440 Hz sine scaled by 20000 times amp(t). amp must stay within
                ' about ±1.6 for the value to fit a Short, and amp 0 writes silence.
                w.Write(CShort(amp(i / rate) * 20000 * Math.Sin(i * 2 * Math.PI * 440 / rate)))
            Next
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Opens a set with a Sound, a Spell and a Question in the editor, goes to the question of the type and
    ''' clicks Add Sound; job runs in the sound editor (which is then closed if still open), after in the editor.
    ''' </summary>
    Private Shared Sub Run(ByVal type As String, ByVal job As Action(Of wfExample), Optional ByVal after As Action = Nothing)
        ' Set files are removed and the sounds set is rebuilt, so every test starts from the same
        ' three questions. The Sound row's question is Nothing, which is stored as DBNull.
        Sets.Clear()
        Dim path = Sets.Make("sounds", ".qnp", Sets.Q("Sound", Nothing, "Dog", "Cat", "Cow", "1"), Sets.Q("Spell", "Big animal", "elephant", "", "", "1"), Sets.Q("Question", "Who?", "A", "B", "C", "1"))
        If File.Exists(Clip) Then File.Delete(Clip)
        Ui.Run(Sub()
                   Ed.Show()
                   ' The path is queued before the Open Set click that uses it.
                   Ui.Inputs.Enqueue(path)
                   Ed.OpenSetToolStripMenuItem.PerformClick()
                   ' Moves the editor to the first row whose type matches, so that Add Sound acts
                   ' on that question.
                   Ed.QuestionsBindingSource.Position = Ed.QuestionsBindingSource.Find("type", type)
                   Dim f = Global.Quiz.My.MyProject.Forms.wfExample, failure As Exception = Nothing
                   ' The job runs from the sound editor's Shown event because the Add Sound click
                   ' does not return until that form is done. Exceptions are held and rethrown
                   ' after the click, so a failed assertion does not end inside a form event.
                   Dim shown As EventHandler = Sub()
                                                   Try
                                                       job(f)
                                                   Catch ex As Exception
                                                       failure = ex
                                                   End Try
                                                   ' If the job left the sound editor open, it is
                                                   ' marked as saved and closed here, which lets the
                                                   ' Add Sound click return and the after checks run.
                                                   If f.Visible Then f.hassaved = True : f.Close()
                                               End Sub
                   AddHandler f.Shown, shown
                   Ed.Button1.PerformClick()
                   ' Removing the handler stops a later Run from firing this job on the same
                   ' default form instance.
                   RemoveHandler f.Shown, shown
                   If failure IsNot Nothing Then Throw failure
                   If after IsNot Nothing Then after()
                   Ed.Close()
               End Sub)
    End Sub

    ''' <summary>The stored clip of the question of the type.</summary>
    Private Shared Function Stored(ByVal type As String) As Object
        ' Looks the row up by type rather than by the current position, so it still finds it after
        ' the editor has moved.
        Return CType(Ed.QuestionsBindingSource(Ed.QuestionsBindingSource.Find("type", type)), DataRowView)("clip")
    End Function

    Private Shared Sub Open(ByVal f As wfExample, ByVal file As String)
        Ui.Inputs.Enqueue(file)
        f.ToolStripButton_OpenDialog.PerformClick()
    End Sub

    ''' <summary>A click on the waveform at the given second of a file of the given length.</summary>
    Private Shared Sub Mark(ByVal f As wfExample, ByVal button As MouseButtons, ByVal second As Double, ByVal length As Double)
        ' The x coordinate is the second's share of the picture width: 0.55 s of a 2 s file in a
        ' 400-pixel box gives 110. y is fixed at 5.
        Dim e As New MouseEventArgs(button, 1, CInt(second / length * f.PictureBox1.Width), 5, 0)
        ' The private MouseDown handler is invoked by reflection because a click on the control
        ' carries no position. In the tests below, the left button sets the selection start and
        ' the right button sets its end.
        GetType(wfExample).GetMethod("PictureBox1_MouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {f.PictureBox1, e})
    End Sub

    Private Shared Function Seconds(ByVal f As wfExample) As Double
        ' Converts the stream's current byte position to seconds, the value the playback tests
        ' range-check.
        Return Bass.BASS_ChannelBytes2Seconds(f._stream, Bass.BASS_ChannelGetPosition(f._stream))
    End Function

    Private Shared Sub PlayUntilStopped(ByVal f As wfExample)
        Dim until = DateTime.Now.AddSeconds(5)
        ' Polls the mix channel until it stops, with a five-second cap so a stuck playback fails
        ' the next assertion instead of hanging.
        Do While Bass.BASS_ChannelIsActive(f.mixchan) = BASSActive.BASS_ACTIVE_PLAYING AndAlso DateTime.Now < until
            Ui.Pump(20)
        Loop
    End Sub

    ''' <summary>The clip's samples and rate, decoded as the program's MP3 decoder does.</summary>
    Private Shared Function Decoded(ByVal type As String, ByRef rate As Integer) As List(Of Single)
        ' Decodes the clip bytes stored in the question, so the tests measure what was saved
        ' rather than the temp file.
        Dim m As New NLayer.MpegFile(New MemoryStream(CType(Stored(type), Byte())))
        rate = m.SampleRate
        Dim all As New List(Of Single), buf(4095) As Single, n As Integer
        Do
            ' Reads in blocks of 4096 samples until ReadSamples returns 0, and keeps only the n
            ' samples actually read.
            n = m.ReadSamples(buf, 0, buf.Length)
            all.AddRange(buf.Take(n))
        Loop While n > 0
        Return all
    End Function

    <Fact>
    Public Sub AddSoundRefusesWrongTypeAndWarnsWithoutLame()
        Dim opened = 0, lame = Path.Combine(Sets.Folder, "lame.exe")
        ' The opened counter stays 0 only if the sound editor never appears, which proves the
        ' Question type is refused before it opens.
        Run("Question", Sub(f) opened += 1)
        Assert.Equal({"Change Type to Sound or Spell before adding a sound."}, Ui.Messages)
        Assert.Equal(0, opened)
        ' lame.exe is moved aside to trigger the missing-file warning. The Finally block moves it
        ' back so later tests still find it.
        File.Move(lame, lame & ".away")
        Try
            Run("Sound", Sub(f) opened += 1)
        Finally
            File.Move(lame & ".away", lame)
        End Try
        Assert.Equal(1, Ui.Messages.Count)
        Assert.StartsWith("A vital file is missing or has been deleted!", Ui.Messages(0))
        Assert.Equal(0, opened)
    End Sub

    <Fact>
    Public Sub OpensWavMp3AndOggAndRefusesOtherFiles()
        ' One loud second followed by one silent second, so the waveform has a filled half and an
        ' empty half.
        Dim wave = Wav("speech.wav", 22050, 2, Function(t) If(t < 1, 1, 0))
        Run("Sound", Sub(f)
            Open(f, Path.Combine(Sets.Folder, "blank set.qq"))
            ' The blank set template is offered as a sound file to check that its extension is
            ' refused.
            Assert.Contains(".qq is not a valid file type!", Ui.Messages)
            Open(f, wave)
            Assert.Equal("Mega Quiz - speech", f.Text)
            ' Gives the waveform time to draw before its pixels are read.
            Ui.Pump(300)
            Dim bmp = CType(f.PictureBox1.BackgroundImage, Bitmap), mid = bmp.Height \ 2
            ' Quarter width is 0.5 s, inside the loud second, and three quarters is 1.5 s, inside
            ' the silence. Both pixels are read five rows above the centre line.
            Assert.Equal(Color.FromArgb(199, 241, 214).ToArgb(), bmp.GetPixel(bmp.Width \ 4, mid - 5).ToArgb()) ' loud second
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(bmp.Width * 3 \ 4, mid - 5).ToArgb()) ' silent second
            For Each name In {"tone.mp3", "tone.ogg"}
                ' tone.mp3 and tone.ogg must already be in the program folder. The position label
                ' gives their lengths as 1.0 and 2.0 seconds.
                Open(f, Path.Combine(Sets.Folder, name))
                Mark(f, MouseButtons.Left, 0, 1)
                Assert.Equal(If(name = "tone.mp3", "Postion: 0.0 of 1.0", "Postion: 0.0 of 2.0"), f.totallabel.Text)
            Next
        End Sub)
    End Sub

    <Fact>
    Public Sub ClicksSetStartAndEndAndLabelsFollowPitch()
        Dim wave = Wav("tone.wav", 44100, 2, Function(t) 1)
        Run("Sound", Sub(f)
            Open(f, wave)
            Mark(f, MouseButtons.Left, 0.55, 2)
            ' The label drops the extra digit rather than rounding it, so 0.55 shows as 0.5.
            Assert.Equal("Postion: 0.5 of 2.0", f.totallabel.Text)
            Mark(f, MouseButtons.Right, 1.83, 2)
            ' The length is 1.83 - 0.55 = 1.28, shown as 1.2.
            Assert.Equal("Selection: (0.5 to 1.8) Question length 1.2", f.selectedlabel.Text)
            f.ToolStripComboBox2.Text = "Fast"
            ' Fast and Slow scale the length by 44100/100000 and 44100/20000. So 1.28 becomes 0.56
            ' and 2.82, shown as 0.5 and 2.8.
            Assert.Equal("Selection: (0.5 to 1.8) Question length 0.5 adjusted for Fast Pitch", f.selectedlabel.Text)
            f.ToolStripComboBox2.Text = "Slow"
            Assert.Equal("Selection: (0.5 to 1.8) Question length 2.8 adjusted for Slow Pitch", f.selectedlabel.Text)
            ' The start marker is checked near the bottom of the picture at the x of the left
            ' click. Clearing the cues must repaint that pixel white.
            Dim x = CInt(0.55 / 2 * f.PictureBox1.Width), bottom = f.PictureBox1.Height - 2
            Assert.Equal(Color.DarkBlue.ToArgb(), CType(f.PictureBox1.BackgroundImage, Bitmap).GetPixel(x, bottom).ToArgb())
            f.ToolStripButton_clear_cues.PerformClick()
            Assert.Equal("", f.selectedlabel.Text)
            Assert.Equal(Color.White.ToArgb(), CType(f.PictureBox1.BackgroundImage, Bitmap).GetPixel(x, bottom).ToArgb())
        End Sub)
    End Sub

    <Fact>
    Public Sub PlaySelectionStopsAtEndAndReverseRunsBackToStart()
        Dim wave = Wav("tone.wav", 44100, 2, Function(t) 1)
        Run("Sound", Sub(f)
            Open(f, wave)
            Mark(f, MouseButtons.Left, 0.5, 2)
            Mark(f, MouseButtons.Right, 1, 2)
            f.ToolStripButton_playSelected.PerformClick()
            Ui.Pump(200)
            ' After 200 ms of playback the position lies inside the 0.5 to 1 s selection.
            Assert.InRange(Seconds(f), 0.55, 0.95)
            PlayUntilStopped(f)
            ' Forward play stops at the selection end. In Reverse it runs from the end back to the
            ' start and stops near 0.5 s.
            Assert.InRange(Seconds(f), 0.99, 1.03)
            f.ToolStripComboBox1.Text = "Reverse"
            f.ToolStripButton_playSelected.PerformClick()
            Ui.Pump(200)
            Assert.InRange(Seconds(f), 0.55, 0.95)
            PlayUntilStopped(f)
            Assert.InRange(Seconds(f), 0.47, 0.51)
        End Sub)
    End Sub

    <Fact>
    Public Sub PlayStopRewindAndPitch()
        Dim wave = Wav("tone.wav", 44100, 2, Function(t) 1)
        Run("Sound", Sub(f)
            Open(f, wave)
            f.ToolStripComboBox2.Text = "Fast"
            f.ToolStripButton_play.PerformClick()
            Ui.Pump(300)
            f.ToolStripButton_stop.PerformClick()
            Dim at = Seconds(f)
            ' At 100000 Hz the 44100 Hz file plays 2.27 times as fast, so 300 ms covers about 0.68
            ' s. The range allows for timing slack.
            Assert.InRange(at, 0.5, 1.2) ' 100000 Hz: 2.27 times as fast
            Ui.Pump(200)
            ' The position must not move once playback is stopped.
            Assert.Equal(at, Seconds(f))
            Assert.Equal("Stopped", f.totallabel.Text)
            f.ToolStripButton_rewind.PerformClick()
            Assert.Equal("Postion: 0.0 of 2.0", f.totallabel.Text)
            f.ToolStripComboBox2.Text = "Slow"
            f.ToolStripButton_play.PerformClick()
            Ui.Pump(450)
            f.ToolStripButton_stop.PerformClick()
            ' At 20000 Hz the file plays at about 0.45 speed, so 450 ms covers about 0.2 s.
            Assert.InRange(Seconds(f), 0.1, 0.3) ' 20000 Hz: under half speed
        End Sub)
    End Sub

    <Fact>
    Public Sub SaveChecksTheSelectionThenEncodesTheClipIntoTheQuestionAndPlayPlaysIt()
        ' A 20 s file makes it possible to go past the 16 second limit.
        Dim wave = Wav("long.wav", 8000, 20, Function(t) 1)
        Run("Sound", Sub(f)
            Open(f, wave)
            f.ToolStripButton_encode.PerformClick()
            Assert.Contains("No selection made. Left and Right click on the wave display to select a region.", Ui.Messages)
            ' An end left of the start still counts as no selection, as the count of two messages
            ' below checks.
            Mark(f, MouseButtons.Right, 0.2, 20) ' left of START: no selection either
            Mark(f, MouseButtons.Left, 0.5, 20)
            f.ToolStripButton_encode.PerformClick()
            Assert.Equal(2, Ui.Messages.Where(Function(m) m.StartsWith("No selection made.")).Count())
            Mark(f, MouseButtons.Right, 19.5, 20)
            f.ToolStripButton_encode.PerformClick()
            ' From 0.5 s to 19.5 s is 19 s, which is over the 16 second limit.
            Assert.Contains("Maximum 16 seconds, your clip 19", Ui.Messages.Last())
            Mark(f, MouseButtons.Right, 10, 20)
            f.ToolStripComboBox2.Text = "Fast" ' 9.5 s at 100000 Hz from 8000 Hz: 0.76 s
            ' 9.5 s of 8000 Hz audio played at 100000 Hz lasts 9.5 × 8000 / 100000 = 0.76 s.
            f.ToolStripButton_encode.PerformClick()
        End Sub, Sub()
            ' The question must hold exactly the bytes of the encoded temp file, and its question
            ' text is set to the source file's name.
            Assert.Equal(File.ReadAllBytes(Clip), Stored("Sound"))
            Assert.Equal("long", CType(Ed.QuestionsBindingSource.Current, DataRowView)("question"))
            Dim rate As Integer
            Assert.InRange(Decoded("Sound", rate).Count / rate, 0.75, 0.95)
            Ed.Button2.PerformClick()
            ' Play on the set editor starts the saved clip. Because the clip is under a second
            ' long, it has stopped after one second of pumping.
            Assert.Equal(BASSActive.BASS_ACTIVE_PLAYING, Bass.BASS_ChannelIsActive(Ed.BassStream))
            Ui.Pump(1000)
            Assert.Equal(BASSActive.BASS_ACTIVE_STOPPED, Bass.BASS_ChannelIsActive(Ed.BassStream))
        End Sub)
    End Sub

    <Fact>
    Public Sub SavedClipFollowsDirectionAndPitch()
        Dim wave = Wav("loudquiet.wav", 44100, 2, Function(t) If(t < 1, 1, 0))
        Run("Spell", Sub(f)
            Open(f, wave)
            Mark(f, MouseButtons.Left, 0.5, 2)
            Mark(f, MouseButtons.Right, 1.5, 2)
            f.ToolStripComboBox1.Text = "Reverse"
            f.ToolStripComboBox2.Text = "Slow"
            f.ToolStripButton_encode.PerformClick()
        End Sub, Sub()
            Dim rate As Integer, s = Decoded("Spell", rate), half = s.Count \ 2
            ' 1 s of 44100 Hz audio played at 20000 Hz lasts 2.205 s.
            Assert.InRange(s.Count / rate, 2.15, 2.35) ' 1 s at 20000 Hz from 44100 Hz
            ' The selection holds 0.5 s of loud sound then 0.5 s of quiet, so reversed, the quiet
            ' half comes first. 0.1 s on each side of the middle is skipped to allow for the join.
            Assert.True(s.Take(half - rate \ 10).Max() < 0.05 AndAlso s.Skip(half + rate \ 10).Max() > 0.3, "quiet half first")
        End Sub)
    End Sub

    <Fact>
    Public Sub CancelDuringSaveLeavesNoFileAndClosingUnsavedAsks()
        Dim wave = Wav("tone.wav", 44100, 2, Function(t) 1)
        Run("Sound", Sub(f)
            Open(f, wave)
            Mark(f, MouseButtons.Left, 0.2, 2)
            Mark(f, MouseButtons.Right, 1.8, 2)
            ' The timer clicks cancel 300 ms into the encode. The encode click must then return
            ' with no clip file and with the encode button enabled again.
            Dim t As New Timer With {.Interval = 300, .Enabled = True}
            AddHandler t.Tick, Sub()
                                   t.Dispose()
                                   f.ToolStripButton_cancel_encoding.PerformClick()
                               End Sub
            f.ToolStripButton_encode.PerformClick()
            Assert.False(File.Exists(Clip))
            Assert.True(f.ToolStripButton_encode.Enabled)
            ' Answering Yes to the unsaved question keeps the editor open; answering No lets it
            ' close.
            Ui.Answers.Enqueue(DialogResult.Yes)
            f.Close()
            Assert.True(f.Visible)
            Ui.Answers.Enqueue(DialogResult.No)
            f.Close()
        End Sub, Sub()
            Dim ask = "You have not saved a selection. Go back and fix?"
            ' Both close attempts ask the question, then the set editor reports that no sound was
            ' made and the clip stays DBNull.
            Assert.Equal({ask, ask, "Quiz sound not created."}, Ui.Messages)
            Assert.True(IsDBNull(Stored("Sound")))
        End Sub)
    End Sub

    <Fact>
    Public Sub ClipOver100KBIsRefused()
        ' The job only writes a file at the clip path. New Byte(103000) holds 103001 bytes, and
        ' 103001 / 1024 ≈ 100.6, shown as 101 KB and refused.
        Run("Sound", Sub(f) File.WriteAllBytes(Clip, New Byte(103000) {}), Sub()
            Assert.Contains("File size: 101 KB, limit 100 KB", Ui.Messages.Last())
            Assert.True(IsDBNull(Stored("Sound")))
        End Sub)
    End Sub

End Class

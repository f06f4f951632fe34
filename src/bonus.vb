' Runs a timed sliding-picture bonus round for the quiz. When shown, the form picks one random
' picture question from the shared AllQuestions table and removes it there. It then reads that
' question's image from the set's database and scales it into Pic. Choosing a difficulty sets the
' points, the time and the grid size, and rebuilds the tile controls. Start cuts Pic into the
' tiles and Timer2 runs a memorising countdown; then the bottom-right tile is hidden and tRandom
' shuffles by random legal moves of the blank. Timer1 then drains the progress bar while arrow
' keys or clicks call MoveTile, and CheckFinish adds bonuspoints to qpoints if the picture is
' restored in time.
Imports Un4seen.Bass

Partial Public Class bonus
    ' Parameters:
    'Constant to set size of individual squares
    Const tSquare As Integer = 64
    'Constant to define area where the image is drawn (tSquare-2)
    Const tImageW As Integer = tSquare - 2

    ' Data:
    Private nRows As Integer = 3          'Number of rows initially
    Private nCols As Integer = 3         'Number of columns initially
    Private rand As System.Random          'Random numbers
    Private blankTile As Block         'Position of blank
    Private PictureLoaded As Boolean = False   ' Set true following load of image file 
    ''' <summary>
    ''' Shuffle steps still to run: ShuffleTiles sets it to 10 per cell, and TimerOnTick counts it
    ''' down.
    ''' </summary>
    Private timerCountdown As Integer
    ''' <summary>
    ''' Becomes true once shuffling has ended; mouse moves need it, and while it is false the digit
    ''' keys may change the difficulty.
    ''' </summary>
    Public okay2start As Boolean = False
    ''' <summary>
    ''' Number of Timer1 ticks allowed for solving; MakeTiles copies it into the progress bar, so
    ''' each difficulty handler sets it before rebuilding the grid.
    ''' </summary>
    Public timeallowed As Integer
    ''' <summary>
    ''' Tile controls indexed (row, col); the control in the blank cell is the hidden bottom-right
    ''' piece, kept in the array so a move is always a plain swap.
    ''' </summary>
    Private tile(,) As slidePuzzle.ctlTile
    ''' <summary>
    ''' Scaled picture produced in bonus_Shown; loadtiles cuts it into the tiles.
    ''' </summary>
    Public Pic As System.Drawing.Image
    ''' <summary>
    ''' Set when Timer1 runs the bar down to zero; CheckFinish then withholds the points.
    ''' </summary>
    Public outoftime As Boolean = False
    Public countdowncnt As Integer   ' memorisation timer

    ''' <summary>
    ''' Timers and the tic-toc loop are stopped before Dispose, so no tick touches disposed controls
    ''' and the sound does not outlive the form. Dispose is posted, so a close from Shown does not
    ''' dispose the form while ShowDialog is still opening it.
    ''' </summary>
    Private Sub bonus_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Timer1.Enabled = False
        Timer2.Enabled = False
        tRandom.Enabled = False
        Bass.BASS_ChannelStop(quizmain.BassStreamTicToc)
        BeginInvoke(New MethodInvoker(AddressOf Dispose))
    End Sub

    ''' <summary>
    ''' Skipping the base dialog-key handling keeps keys such as the arrows from being used for
    ''' focus navigation between the buttons, so they reach bonus_KeyDown through KeyPreview.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        'Disables keys.. otherwise button1 click occurs twice
        Dim msg As Message
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Each arrow key moves the neighbouring tile in the arrow's direction into the blank: with the
    ''' blank at column 0, Left moves the tile at column 1 into column 0. An arrow with no such tile
    ''' is ignored. Shift acts as the Start button while it is enabled. Moves count only while
    ''' Timer1 runs, which is after shuffling and before the round ends.
    ''' </summary>
    Private Sub bonus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.ShiftKey Then
            If Button1.Enabled = True Then Button1_Click(Nothing, Nothing)
        End If
        If PictureLoaded = False Then Exit Sub
        If Timer1.Enabled = False Then Exit Sub
        If e.KeyCode = Keys.Left And blankTile.Col < nCols - 1 Then
            quizmain.PlayIt("click.wav", False, "BassStreamOther")
            MoveTile(blankTile.Col + 1, blankTile.Row)
        ElseIf e.KeyCode = Keys.Right And blankTile.Col > 0 Then
            quizmain.PlayIt("click.wav", False, "BassStreamOther")
            MoveTile(blankTile.Col - 1, blankTile.Row)
        ElseIf e.KeyCode = Keys.Up And blankTile.Row < nRows - 1 Then
            quizmain.PlayIt("click.wav", False, "BassStreamOther")
            MoveTile(blankTile.Col, blankTile.Row + 1)
        ElseIf e.KeyCode = Keys.Down And blankTile.Row > 0 Then
            quizmain.PlayIt("click.wav", False, "BassStreamOther")
            MoveTile(blankTile.Col, blankTile.Row - 1)
        End If
        ' CheckFinish runs after every handled key, including keys that moved nothing; it reports
        ' only when every tile is home.
        e.Handled = True
        CheckFinish()
    End Sub


    ''' <summary>
    ''' CheckedChanged fires on unchecking as well, so pressing the digit of the level already
    ''' selected clears it and still runs that level's handler, which rebuilds the same grid.
    ''' </summary>
    Private Sub bonus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The digit keys 1, 2 and 3 switch the matching difficulty, but
        ' only before play has started. Checking a button fires its CheckedChanged handler, which
        ' rebuilds the grid.
        If okay2start = True Then Exit Sub
        If Asc(e.KeyChar) = Keys.D1 Then
            If RadioButton1.Checked = True Then
                RadioButton1.Checked = False
                Exit Sub
            ElseIf RadioButton1.Checked = False Then
                RadioButton1.Checked = True
                Exit Sub
            End If
        ElseIf Asc(e.KeyChar) = Keys.D2 Then
            If RadioButton2.Checked = True Then
                RadioButton2.Checked = False
                Exit Sub
            ElseIf RadioButton2.Checked = False Then
                RadioButton2.Checked = True
                Exit Sub
            End If
        ElseIf Asc(e.KeyChar) = Keys.D3 Then
            If RadioButton3.Checked = True Then
                RadioButton3.Checked = False
                Exit Sub
            ElseIf RadioButton3.Checked = False Then
                RadioButton3.Checked = True
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the start controls each time the form loads. The caption names the answering player
    ''' in FFF mode or the current team in ALT mode, taken from row 0 of Team.
    ''' </summary>
    Private Sub bonus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.KeyPreview = True
        okay2start = False
        Button1.Enabled = True
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        RadioButton3.Enabled = True
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        RadioButton2.Checked = False
        If PLAYMODE = "FFF" Then Me.Text = Team(0, PlayerAnswering) & " bonus puzzle..."
        If PLAYMODE = "ALT" Then Me.Text = Team(0, CurrentTeam) & " bonus puzzle..."
    End Sub

    ''' <summary>
    ''' Decodes the image bytes and redraws them with high-quality interpolation onto a bitmap 187
    ''' pixels wide whose height keeps the aspect ratio. For example, a 748x561 source gives a
    ''' resizefactor of 4 and a height of CInt(140.25) = 140. Empty input throws before anything is
    ''' decoded. The Finally block disposes the decoded source and the Graphics but not Thumbnail,
    ''' which is returned to the caller.
    ''' </summary>
    Private Function CreateThumbnail(ByVal PageImageBytes() As Byte) As System.Drawing.Bitmap
        If PageImageBytes.Length = 0 Then Throw New ArgumentNullException("PageImage is required.")
        Dim ThumbnailWidth As Integer = 187   ' tip width
        Dim resizefactor As Double = 0.0
        Dim PageImage As System.Drawing.Bitmap = Nothing
        Dim Thumbnail As System.Drawing.Bitmap = Nothing
        Dim msIn As System.IO.MemoryStream = Nothing
        Dim msOut As System.IO.MemoryStream = Nothing
        Dim DestRect As System.Drawing.Rectangle = Nothing
        Dim PageImageGraphics As System.Drawing.Graphics = Nothing
        Dim quality As System.Drawing.Imaging.Encoder = Nothing
        Dim parameter As System.Drawing.Imaging.EncoderParameter = Nothing
        Dim parameters As System.Drawing.Imaging.EncoderParameters = Nothing
        Dim myEncoders() As System.Drawing.Imaging.ImageCodecInfo = Nothing
        Dim CodecInfo As System.Drawing.Imaging.ImageCodecInfo = Nothing

        Try
            msIn = New System.IO.MemoryStream(PageImageBytes)
            msOut = New System.IO.MemoryStream()
            PageImage = System.Drawing.Image.FromStream(msIn)
            resizefactor = PageImage.Width / ThumbnailWidth
            Thumbnail = New System.Drawing.Bitmap(ThumbnailWidth, CInt(PageImage.Height / resizefactor))
            DestRect = New Rectangle(0, 0, ThumbnailWidth, Thumbnail.Height)
            PageImageGraphics = System.Drawing.Graphics.FromImage(Thumbnail)
            PageImageGraphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            PageImageGraphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            PageImageGraphics.InterpolationMode = Drawing2D.InterpolationMode.High
            PageImageGraphics.DrawImage(PageImage, DestRect, 0, 0, PageImage.Width, PageImage.Height, System.Drawing.GraphicsUnit.Pixel)
            myEncoders = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
            CodecInfo = Nothing
            ' Takes the first built-in encoder whose FormatDescription is JPEG, for the quality-60
            ' save into msOut.
            For j As Integer = 0 To myEncoders.Length - 1
                If myEncoders(j).FormatDescription.Equals("JPEG") Then
                    CodecInfo = myEncoders(j)
                    Exit For
                End If
            Next j
            quality = System.Drawing.Imaging.Encoder.Quality
            parameters = New System.Drawing.Imaging.EncoderParameters(1)
            parameter = New System.Drawing.Imaging.EncoderParameter(quality, 60)
            parameters.Param(0) = parameter
            Thumbnail.Save(msOut, CodecInfo, parameters)
        Finally
            If Not PageImage Is Nothing Then
                PageImage.Dispose()
                PageImage = Nothing
            End If
            If Not PageImageGraphics Is Nothing Then
                PageImageGraphics.Dispose()
                PageImageGraphics = Nothing
            End If
            msIn = Nothing
            msOut = Nothing
            DestRect = Nothing
            quality = Nothing
            parameter = Nothing
            parameters = Nothing
            myEncoders = Nothing
            CodecInfo = Nothing
        End Try
        Return Thumbnail
    End Function

    ''' <summary>
    ''' The shuffle is spread over tRandom ticks, one step per tick, so the form repaints between
    ''' moves. The step count is 10 per cell: 90 for 3x3, 160 for 4x4 and 250 for 5x5. A fresh
    ''' Random is created here for TimerOnTick.
    ''' </summary>
    Protected Sub ShuffleTiles()
        rand = New Random()
        timerCountdown = 10 * nRows * nCols
        tRandom.Interval = 1
        tRandom.Enabled = True
    End Sub
    ''' <summary>
    ''' Runs one shuffle step: it picks a random direction and swaps the blank with that neighbour
    ''' if the neighbour is on the grid. Every step is a legal slide starting from the solved
    ''' layout, so the result can always be solved. A pick that falls off the edge still uses up a
    ''' step, so fewer real moves than timerCountdown may happen.
    ''' </summary>
    Private Sub TimerOnTick(ByVal obj As Object, ByVal ea As EventArgs) Handles tRandom.Tick
        Dim colTile As Integer = blankTile.Col
        Dim rowTile As Integer = blankTile.Row

        Select Case rand.Next(4)
            Case 0 : colTile = colTile + 1
            Case 1 : colTile = colTile - 1
            Case 2 : rowTile = rowTile + 1
            Case 3 : rowTile = rowTile - 1
        End Select

        If colTile >= 0 And colTile < nCols And rowTile >= 0 And rowTile < nRows Then
            MoveTile(colTile, rowTile)
        End If

        timerCountdown = timerCountdown - 1
        ' The last step hands control to the player: okay2start unlocks mouse moves, the tic-toc
        ' loop starts and Timer1 begins draining the bar.
        If timerCountdown = 0 Then
            tRandom.Stop()
            Label1.Text = "Solve it!" & vbCrLf & vbCrLf & "(click adjacent blank tile or use arrow keys)"
            okay2start = True
            quizmain.PlayIt("tictoc.wav", True, "BassStreamTicToc")
            Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds a new grid of tile controls on tilesPanel and sizes the form around it. Each cell is
    ''' tSquare pixels, so a 3x3 grid gives a 196x196 panel including the 4-pixel margin, with
    ''' GroupBox1 to the right and the progress bar below. Tiles are numbered row by row, so tile(j,
    ''' i) gets j*Cols+i, which is the order CheckFinish tests against. The grid holds no picture
    ''' until loadtiles runs.
    ''' </summary>
    Public Sub MakeTiles(ByVal Rows As Integer, ByVal Cols As Integer)
        Dim iTile As Integer = 0
        ReDim tile(Rows, Cols)

        tilesPanel.Size = New Size((tSquare * Rows) + 4, (tSquare * Cols) + 4)
        tilesPanel.Location = New System.Drawing.Point(4, 4)

        Me.ClientSize = New System.Drawing.Size(tilesPanel.Size.Width + 6 + GroupBox1.Width + 12, tilesPanel.Size.Height + SmoothProgressBar1.Height + 12)

        GroupBox1.Left = tilesPanel.Size.Width + 12
        GroupBox1.Top = tilesPanel.Top
        GroupBox1.Height = tilesPanel.Size.Height - 3

        SmoothProgressBar1.Left = tilesPanel.Left
        SmoothProgressBar1.Width = tilesPanel.Size.Width + 6 + GroupBox1.Width
        SmoothProgressBar1.Top = tilesPanel.Height + 8
        ' Timer1 subtracts one from this value per tick, so timeallowed is the number of ticks the
        ' player gets.
        SmoothProgressBar1.Value = timeallowed
        SmoothProgressBar1.Maximum = timeallowed

        For j As Integer = 0 To Rows - 1
            For i As Integer = 0 To Cols - 1
                tile(j, i) = New slidePuzzle.ctlTile(tSquare, tSquare, iTile)
                ' Parenting to tilesPanel puts the tile in panel coordinates, the same ones
                ' tilesPanel_MouseDown divides by tSquare.
                tile(j, i).Parent = tilesPanel
                tile(j, i).Location = New System.Drawing.Point(i * tSquare, j * tSquare)
                iTile += 1
            Next i
        Next j
    End Sub
    ''' <summary>
    ''' A click selects a cell by integer division: x = 150 with tSquare 64 gives column 2. If that
    ''' cell shares a row or column with the blank, every tile between them slides one step toward
    ''' the blank, nearest first; a click anywhere else, or on the blank itself, moves nothing. Each
    ''' For fixes its bounds when it starts, while MoveTile moves blankTile after every step. For
    ''' example, with the blank at row 0, a click at row 2 moves the row 1 tile and then the row 2
    ''' tile.
    ''' </summary>
    Private Sub tilesPanel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tilesPanel.MouseDown
        If PictureLoaded = False Then Exit Sub
        If okay2start = False Then Exit Sub
        If Timer1.Enabled = False Then Exit Sub
        Dim colFrom As Integer = e.X \ tSquare
        Dim rowFrom As Integer = e.Y \ tSquare
        If colFrom = blankTile.Col Then
            If rowFrom < blankTile.Row Then
                For rowTile As Integer = blankTile.Row - 1 To rowFrom Step -1
                    quizmain.PlayIt("click.wav", False, "BassStreamOther")
                    MoveTile(colFrom, rowTile)
                Next rowTile
            ElseIf rowFrom > blankTile.Row Then
                For rowTile As Integer = blankTile.Row + 1 To rowFrom
                    quizmain.PlayIt("click.wav", False, "BassStreamOther")
                    MoveTile(colFrom, rowTile)
                Next rowTile
            End If
        ElseIf rowFrom = blankTile.Row Then
            If colFrom < blankTile.Col Then
                For colTile As Integer = blankTile.Col - 1 To colFrom Step -1
                    quizmain.PlayIt("click.wav", False, "BassStreamOther")
                    MoveTile(colTile, rowFrom)
                Next colTile
            ElseIf colFrom > blankTile.Col Then
                For colTile As Integer = blankTile.Col + 1 To colFrom
                    quizmain.PlayIt("click.wav", False, "BassStreamOther")
                    MoveTile(colTile, rowFrom)
                Next colTile
            End If
        End If
        CheckFinish()
    End Sub
    ''' <summary>
    ''' Walks the grid in row-major order, compares each tile's tIndex with its position number and
    ''' leaves at the first mismatch. On a full match it stops the tic-toc and Timer1 and shows the
    ''' hidden bottom-right piece again from tmplasttile. It then adds bonuspoints to qpoints,
    ''' unless outoftime is set, in which case bonuspoints is set to zero.
    ''' </summary>
    Private Sub CheckFinish()
        Dim iTile As Integer = 0
        Dim isFinished As Boolean = True
        For j As Integer = 0 To nRows - 1
            For i As Integer = 0 To nCols - 1
                If Not iTile = nRows * nCols And Not tile(j, i) Is Nothing Then
                    isFinished = isFinished And tile(j, i).tIndex = iTile
                End If
                iTile = iTile + 1
                If Not isFinished Then Exit Sub
            Next i
        Next j
        If isFinished Then
            Bass.BASS_ChannelStop(quizmain.BassStreamTicToc)
            quizmain.PlayIt("right.wav", False, "BassStreamOther")
            Timer1.Enabled = False
            tile(nRows - 1, nCols - 1) = tmplasttile
            tile(nRows - 1, nCols - 1).Visible = True
            If outoftime = False Then
                qpoints += bonuspoints
                Me.Label1.Text = "Congratulations!" & vbCrLf & "You have earned an extra " & bonuspoints & " points."
            Else
                Me.Label1.Text = "Congratulations!" & vbCrLf & "But no bonus points this time."
                bonuspoints = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' The bottom-right piece becomes the blank: it is saved in tmplasttile and hidden before
    ''' shuffling, and CheckFinish shows it again once the puzzle is solved.
    ''' </summary>
    Private Sub menuShuffle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuShuffle.Click
        tmplasttile = tile(nRows - 1, nCols - 1)
        tmplasttile.Visible = False
        tile(nRows - 1, nCols - 1).Visible = False
        ShuffleTiles()
    End Sub

    Private Sub menu3X3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu3X3.Click
        ' clearItems must run before nRows and nCols change, because it uses those counts to
        ' dispose the old tiles.
        clearItems()
        nRows = 3
        nCols = 3
        MakeTiles(nRows, nCols)
        Me.CenterToParent()
    End Sub

    Private Sub menu4X4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu4X4.Click
        clearItems()
        nRows = 4
        nCols = 4
        MakeTiles(nRows, nCols)
        Me.CenterToParent()
    End Sub

    Private Sub menu5X5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu5X5.Click
        clearItems()
        nRows = 5
        nCols = 5
        MakeTiles(nRows, nCols)
        Me.CenterToParent()
    End Sub

    ''' <summary>
    ''' Disposes every tile of the current grid and marks the picture unloaded, which blocks
    ''' keyboard and mouse moves until loadtiles runs. The empty Catch lets this run before any grid
    ''' exists, while tile is still Nothing.
    ''' </summary>
    Private Sub clearItems()
        For j As Integer = 0 To nRows - 1
            For i As Integer = 0 To nCols - 1
                Try
                    tile(j, i).Dispose()
                Catch
                End Try
            Next i
        Next j
        PictureLoaded = False
    End Sub
    ''' <summary>
    ''' Start requires one difficulty. It then disables the Start and difficulty controls, puts the
    ''' picture on the tiles and starts the 10-step memorising countdown on Timer2. DoEvents lets
    ''' the label repaint before the timer starts.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        okay2start = False
        outoftime = False
        If Not RadioButton1.Checked = True Then
            If Not RadioButton2.Checked = True Then
                If Not RadioButton3.Checked = True Then
                    MsgBox("Select Difficulty!", MsgBoxStyle.Information, "Error..")
                    Exit Sub
                End If
            End If
        End If
        Button1.Enabled = False
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
        RadioButton3.Enabled = False
        loadtiles()
        countdowncnt = 10
        Label1.Text = "Memorise Picture" & vbCrLf & vbCrLf & "Shuffling tiles in " & countdowncnt & " seconds"
        My.Application.DoEvents()
        Timer2.Enabled = True
    End Sub
    ''' <summary>
    ''' Hardest level: 5x5 grid, 12 points, 180 Timer1 ticks. The points and time are set before the
    ''' grid is rebuilt because MakeTiles copies timeallowed into the progress bar.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        bonuspoints = 12
        timeallowed = 180
        Label1.Text = "Click Start"
        menu5X5_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Middle level: 4x4 grid, 8 points, 120 Timer1 ticks, set in the same order as the other
    ''' levels.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        bonuspoints = 8
        timeallowed = 120
        Label1.Text = "Click Start"
        menu4X4_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Easiest level: 3x3 grid, 4 points, 90 Timer1 ticks.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        bonuspoints = 4
        timeallowed = 90
        Label1.Text = "Click Start"
        menu3X3_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Drains the bar by one unit per tick. At zero the round ends without points, and because
    ''' Timer1 is stopped, the key and mouse handlers ignore any further moves.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        SmoothProgressBar1.Value = SmoothProgressBar1.Value - 1
        If SmoothProgressBar1.Value = 0 Then
            Bass.BASS_ChannelStop(quizmain.BassStreamTicToc)
            quizmain.PlayIt("wrong.wav", False, "BassStreamOther")
            Timer1.Enabled = False
            Label1.Text = "Out of time!" & vbCrLf & "No bonus points."
            outoftime = True
            bonuspoints = 0
        End If
    End Sub

    ''' <summary>
    ''' Picks the bonus picture. AllQuestions holds one question per column, each with nine fields,
    ''' so Length / 9 is the question count; field 1 is the type, field 0 the set name and field 7
    ''' the seq number. A random picture question is chosen and removed from AllQuestions so it
    ''' cannot come up again, and its image is read from the set's database into Pic. If there is no
    ''' picture question, the form closes at once.
    ''' </summary>
    Private Sub bonus_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim PictureQuestions(1, 9999) As Object
        Dim Row2 As Integer = 0
        Dim bytes() As Byte
        Dim seq As Integer = 0
        Dim cnt As Integer = 0
        For i As Integer = 0 To ((AllQuestions.Length / 9) - 1)
            If AllQuestions(1, i) = "Picture" Then
                PictureQuestions(0, cnt) = AllQuestions(0, i)
                PictureQuestions(1, cnt) = AllQuestions(7, i)
                cnt = cnt + 1
            End If
        Next

        ReDim Preserve PictureQuestions(1, cnt - 1)

        If cnt = 0 Then
            MsgBox("Sorry, No more bonus questions in selected set/s.", MsgBoxStyle.Information, "Ooops..")
            Me.Close()
            Exit Sub
        End If

        Dim r0 As New Random()
        Dim chosen As Integer = r0.Next(0, cnt)
        Dim setname As String = ""

        seq = PictureQuestions(1, chosen)
        setname = PictureQuestions(0, chosen)

        cnt = 0

        ' Copies every question except the chosen one. A question is dropped only when both its
        ' seq and its set name match, so a question with the same seq in another set is kept.
        Dim remaining(8, AllQuestions.Length - 1) As Object
        For i As Integer = 0 To ((AllQuestions.Length / 9) - 1)
            If (Not AllQuestions(7, i) = seq) Or (Not AllQuestions(0, i) = setname) Then
                remaining(0, cnt) = AllQuestions(0, i)
                remaining(1, cnt) = AllQuestions(1, i)
                remaining(2, cnt) = AllQuestions(2, i)
                remaining(3, cnt) = AllQuestions(3, i)
                remaining(4, cnt) = AllQuestions(4, i)
                remaining(5, cnt) = AllQuestions(5, i)
                remaining(6, cnt) = AllQuestions(6, i)
                remaining(7, cnt) = AllQuestions(7, i)
                remaining(8, cnt) = AllQuestions(8, i)
                cnt = cnt + 1
            End If
        Next

        ReDim Preserve remaining(8, cnt - 1)
        ' AllQuestions is cleared, refilled from remaining and trimmed to the new count: with 50
        ' questions and one removed, it ends as (8, 48).
        Array.Clear(AllQuestions, 0, AllQuestions.Length)

        Row2 = 0
        cnt = 0
        For i As Integer = 0 To ((remaining.Length / 9) - 1)
            AllQuestions(0, Row2) = remaining(0, Row2)
            AllQuestions(1, Row2) = remaining(1, Row2)
            AllQuestions(2, Row2) = remaining(2, Row2)
            AllQuestions(3, Row2) = remaining(3, Row2)
            AllQuestions(4, Row2) = remaining(4, Row2)
            AllQuestions(5, Row2) = remaining(5, Row2)
            AllQuestions(6, Row2) = remaining(6, Row2)
            AllQuestions(7, Row2) = remaining(7, Row2)
            AllQuestions(8, Row2) = remaining(8, Row2)
            cnt = cnt + 1
            Row2 = Row2 + 1
        Next

        ReDim Preserve AllQuestions(8, cnt - 1)
        Array.Clear(remaining, 0, remaining.Length)


        Dim oc As System.Data.OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand = Nothing
        Dim dr As OleDb.OleDbDataReader = Nothing
        oc = New OleDb.OleDbConnection

        Try
            ' Each question set is a Jet database file named after the set in the DataDirectory,
            ' with a questions table whose clip column holds the picture bytes.
            oc.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\" & setname & ".qz;"
            oc.Open()
            cmd = oc.CreateCommand()
            cmd.CommandText = "SELECT clip FROM questions WHERE seq =" & seq
            dr = cmd.ExecuteReader()
            ' Only the first matching row is used.
            If dr.Read() Then
                bytes = dr(0)
                Pic = CreateThumbnail(bytes)
            End If
        Catch
            ' If the file cannot be opened or read, a message names the set and the form closes.
            MsgBox("Error opening bonus picture from question set " & setname, MsgBoxStyle.Information, "Bonus picture error...")
            If dr IsNot Nothing Then dr.Close()
            oc.Close()
            If cmd IsNot Nothing Then cmd.Dispose()
            oc.Dispose()
            Me.Close()
        End Try
        If dr IsNot Nothing Then dr.Close()
        oc.Close()
        If cmd IsNot Nothing Then cmd.Dispose()
        oc.Dispose()
        Me.CenterToParent()
    End Sub

    ''' <summary>
    ''' Counts the memorising time down from 10 and repaints the label on each tick. At zero it
    ''' stops itself and starts the shuffle through menuShuffle_Click.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        countdowncnt = countdowncnt - 1
        Label1.Text = "Memorise Picture" & vbCrLf & vbCrLf & "Shuffling tiles in " & countdowncnt & " seconds"
        My.Application.DoEvents()
        If countdowncnt = 0 Then
            Label1.Text = "Shuffling.."
            My.Application.DoEvents()
            Timer2.Enabled = False
            menuShuffle_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub loadtiles()
        ' Each tile shows its nRows x nCols share of Pic, scaled into the tImageW square; the blank
        ' starts at the bottom-right.
        Dim w As Single = Pic.Width / nCols
        ' Source cells are often not square: a 187x140 picture on a 3x3 grid gives cells of about
        ' 62.3x46.7 pixels, and each is stretched to the 62-pixel square.
        Dim h As Single = Pic.Height / nRows
        For j As Integer = 0 To nRows - 1
            For i As Integer = 0 To nCols - 1
                Dim part As New Bitmap(tImageW, tImageW)
                Using g As Graphics = Graphics.FromImage(part)
                    g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    g.DrawImage(Pic, New Rectangle(0, 0, tImageW, tImageW), New RectangleF(i * w, j * h, w, h), GraphicsUnit.Pixel)
                End Using
                tile(j, i).Image = part
                ' A click on a tile reaches the panel's handler at the panel's coordinates.
                AddHandler tile(j, i).MouseDown, Sub(s As Object, e As MouseEventArgs) tilesPanel_MouseDown(s, New MouseEventArgs(e.Button, e.Clicks, e.X + s.Left, e.Y + s.Top, e.Delta))
            Next i
        Next j
        ' The blank must match the piece that menuShuffle_Click will hide, which is the
        ' bottom-right one.
        blankTile = New Block(nRows - 1, nCols - 1)
        PictureLoaded = True
    End Sub

    Private Sub MoveTile(ByVal col As Integer, ByVal row As Integer)
        ' Swaps the tile with the hidden one in the blank cell, so the blank moves to col,row.
        Dim moving As slidePuzzle.ctlTile = tile(row, col)
        ' MoveTile checks nothing, so callers must pass a cell next to the blank and inside the
        ' grid. Example: with the blank at row 2, col 2, MoveTile(1, 2) puts the tile from column
        ' 1 at x = 128 and the hidden piece at x = 64, and the blank becomes row 2, col 1.
        tile(row, col) = tile(blankTile.Row, blankTile.Col)
        tile(blankTile.Row, blankTile.Col) = moving
        moving.Location = New Point(blankTile.Col * tSquare, blankTile.Row * tSquare)
        tile(row, col).Location = New Point(col * tSquare, row * tSquare)
        blankTile = New Block(row, col)
    End Sub

End Class

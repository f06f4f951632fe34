''' <summary>
''' Start screen: collects players, question sets, play mode and time limit, then draws the
''' questions and opens quizmain.
''' </summary>
Public Class Start

    Public nextcheck As Integer
    Public proparray(3, 10000) As String

    'start mode
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        'play mode
        If playmodeALT.Checked = True Then PLAYMODE = "ALT"
        If playmodeFFF.Checked = True Then PLAYMODE = "FFF"

        'against the clock
        If AgainstClock.Checked = True Then
            AGAINSTTHECLOCK = True
            CLOCKSECONDS = CInt(Val(clocktime.Text))
            ' Val returns 0 for empty or non-numeric text, so a blank box lands in the too-short
            ' branch. An out-of-range value is replaced with the nearest limit and the start is
            ' aborted, so the player sees the corrected value before pressing Play again.
            If CLOCKSECONDS < 10 Or CLOCKSECONDS > 40 Then
                If CLOCKSECONDS < 10 Then
                    MsgBox("Play against the clock number of seconds too short (min 10 seconds).", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error...")
                    clocktime.Text = "10"
                End If
                If CLOCKSECONDS > 40 Then
                    MsgBox("Play against the clock number of seconds too long (max 40 seconds).", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error...")
                    clocktime.Text = "40"
                End If
                Exit Sub
            End If
        Else
            AGAINSTTHECLOCK = False
        End If

        'error checking
        'all team names entered
        If ListBox1.Items.Count = 0 Then
            MsgBox("No Team or Player names entered!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Missing team names")
            Exit Sub
        End If

        'number of questions entered
        If TextBox6.Text = "" Or IsDBNull(TextBox6.Text) Or TextBox6.Text = "0" Or TextBox6.Text = "00" Then
            MsgBox("Number of Questions not entered!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Number of Questions...")
            Exit Sub
        Else
            questions_per_team = CInt(TextBox6.Text)
        End If

        'Question sets selected
        If ListBox3.Items.Count = 0 Then
            MsgBox("No Question Sets selected!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "No Questions..")
            Exit Sub
        End If

        'playmode Play Together check
        If PLAYMODE = "FFF" Then
            ' Play Together needs between 2 and 4 players or teams.
            If ListBox1.Items.Count > 4 Or ListBox1.Items.Count < 2 Then
                MsgBox("When players 'Play Together' the maximum number of players / teams is 4 and the minimum is 2.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Player limit..")
                Exit Sub
            End If
        End If

        'store list of teams
        ReDim Team(2, 99)
        ' Team is first sized for up to 100 entries (0 to 99). Row 0 holds the name, and rows 1
        ' and 2 start at "0" for every team.
        For i = 0 To ListBox1.Items.Count - 1
            Team(0, i) = ListBox1.Items.Item(i)
            Team(1, i) = "0"
            Team(2, i) = "0"
        Next
        ReDim Preserve Team(2, ListBox1.Items.Count - 1)

        'redim winner text
        ReDim winnertextarray(CInt(Team.Length / 3 - 1))

        'results not yet shown
        resultsshown = False

        'quiz not yet finished
        quizfinished = False

        'load and select the questions
        Me.Text = "Selecting Questions..."
        ' Lets the new title paint before the database loading blocks the UI thread.
        My.Application.DoEvents()

        'reset arrays
        Array.Clear(Questions, 0, Questions.Length)
        ' Questions and RandQuestions hold indexes 0 to 10000, so the selected sets together can
        ' supply at most 10001 questions.
        ReDim Questions(8, 10000)

        ReDim RandQuestions(8, 10000)

        'load questions
        LoadQuestions()

        'not enough questions entered
        If ListBox1.Items.Count * TextBox6.Text > total_q + 1 Then
            ' total_q holds the last index, not the count, hence total_q + 1. For example, 3
            ' players × 10 questions = 30 required against 25 loaded (total_q = 24) stops here.
            MsgBox("There are not enough questions in the selected sets to meet the requirements " _
            & "for the number of players and questions per player." & vbCrLf & vbCrLf _
            & "Total questions in selected sets = " & total_q + 1 & vbCrLf _
            & "Players (" & ListBox1.Items.Count & ") * Questions per player(" & TextBox6.Text & ") = " _
            & ListBox1.Items.Count * TextBox6.Text & " questions required." & vbCrLf & vbCrLf _
            & "Reduce the number of Players or the number of Questions per player, or download more questions.", _
            MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Not enough questions...")
            Exit Sub
        End If

        'prepare and load quiz screen
        Me.Text = "Quiz"
        Module1.CurrentQ = 0
        quizmain.Show()

    End Sub

    ''' <summary>
    ''' Reads the questions of every set in ListBox3 into Questions, collects their properties into
    ''' setpropsarray, copies them all into AllQuestions, and puts a random selection of players ×
    ''' questions per player into RandQuestions.
    ''' </summary>
    Private Sub LoadQuestions()
        'connection to database file
        Dim conn As New OleDb.OleDbConnection
        Dim dbAdapter As New OleDb.OleDbDataAdapter
        Dim i As Integer
        Dim c As Integer
        Dim setfilename As String
        Dim rRow As DataRow
        Dim dt As New DataTable
        Dim AdaptAuth As New OleDb.OleDbDataAdapter
        Dim authortablefound As Boolean = True
        Dim DR As DataRowCollection
        Dim Rnd As System.Random
        Dim m As Integer
        Dim s As Integer

        Dim p As Integer = 0
        Dim sp As Integer

        ' sp is raised before each write, so the first set with properties goes into index 0 and
        ' sp always ends as the last used index.
        sp = -1
        ' An earlier Play trimmed setpropsarray to its sets; each set adds at most one entry.
        ReDim setpropsarray(3, ListBox3.Items.Count - 1)
        'reset question count
        total_q = -1

#Region "Get questions from db"
        For s = 0 To ListBox3.Items.Count - 1

            setfilename = ListBox3.Items.Item(s) & ".qz"
            conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\" & setfilename
            'set a select statement to extract ALL rows from questions table
            dbAdapter.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM[questions]")
            'there has to be a connection between the data adapter and our db
            dbAdapter.SelectCommand.Connection = conn
            'open the connection to our database
            conn.Open()

            'fill the data adapter with the data
            dbAdapter.Fill(dt)
            'a row collection is filled with all the available rows from questions table
            DR = dt.Rows

            'loop through the datarow collection - "DR" and put into a question array
            For Each rRow In DR
                Questions(0, p) = ListBox3.Items.Item(s)                        'name of question set
                Questions(1, p) = rRow.Item("type").ToString()                  'MULTIBLE / TRUEFALSE
                Questions(2, p) = rRow.Item("question").ToString()              'question
                Questions(3, p) = rRow.Item("q1").ToString()                    '1st multiple choice answer
                Questions(4, p) = rRow.Item("q2").ToString()                    '2nd multiple choice answer
                Questions(5, p) = rRow.Item("q3").ToString()                    '3rd multiple choice answer
                Questions(6, p) = rRow.Item("answer").ToString()                'correct answer
                Questions(7, p) = rRow.Item("seq").ToString()                   'sequence in which questions are asked
                Questions(8, p) = rRow.Item("explain").ToString()   'explanation

                p = p + 1

                ' total_q starts at -1 and always ends as the last filled index, equal to p - 1.
                total_q = total_q + 1

            Next
#End Region

            'db variables for set properties
            Dim authordbvar As String
            Dim datecreateddbvar As String
            Dim notesdbvar As String


            authordbvar = ""
            datecreateddbvar = ""
            notesdbvar = ""

            'update set properties array
            authortablefound = True
            'does the authortable presently exist
            'fill the db adapter with the table if it is there
            'tblauth is a datatable which holds the db data
            Dim tblauth As New DataTable
            AdaptAuth.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM[authortable]")
            AdaptAuth.SelectCommand.Connection = conn
            Try

                AdaptAuth.Fill(tblauth)

            Catch

                ' A set without an authortable makes Fill throw. Its questions are still loaded;
                ' only its properties are skipped.
                authortablefound = False

            End Try

            If authortablefound = True Then

                ' Each field is read in its own Try, so an empty table, a missing column or an
                ' unparsable date leaves only that field blank.
                Try
                    authordbvar = tblauth.Rows.Item(0)("author").ToString
                Catch
                End Try

                Try
                    ' The date is reformatted as dd/MM/yyyy; if CDate fails the field stays blank.
                    datecreateddbvar = Strings.Format(CDate(tblauth.Rows.Item(0)("datecreated").ToString), "dd/MM/yyyy")
                Catch
                End Try

                Try
                    notesdbvar = tblauth.Rows.Item(0)("notes").ToString
                Catch
                End Try

                ' A set gets a setpropsarray entry only when at least one of the three fields is
                ' non-empty.
                If authordbvar = "" And datecreateddbvar = "" And notesdbvar = "" Then
                    'no set properties to load
                Else
                    sp = sp + 1
                    setpropsarray(0, sp) = "Set name: '" & ListBox3.Items.Item(s) & "'"
                    If authordbvar <> "" Then
                        setpropsarray(1, sp) = "Authored by: " & authordbvar
                    End If
                    If datecreateddbvar <> "" Then
                        setpropsarray(2, sp) = "Created on: " & datecreateddbvar
                    End If
                    If notesdbvar <> "" Then
                        setpropsarray(3, sp) = "Information: " & notesdbvar
                    End If
                End If

            End If

#Region "close db"
            'close the database connection
            conn.Close()
            conn.Dispose()
            ' The same DataTable collects every set, so its rows are cleared after each set.
            ' Without this the next Fill would append to the previous rows and the For Each above
            ' would load them again.
            dt.Rows.Clear()
            dt.Dispose()
            dbAdapter.Dispose()
            AdaptAuth.Dispose()
        Next
#End Region

        'prune question array
        ReDim Preserve Questions(8, total_q)
        ReDim Preserve setpropsarray(3, sp)

        'produce all question array
        ReDim AllQuestions(8, CInt(Questions.Length / 9 - 1))
        ' Questions has 9 rows, so Length / 9 is the number of questions. For example, 25
        ' questions give Length 225 and indexes 0 to 24.
        For i = 0 To Questions.Length / 9 - 1
            AllQuestions(0, i) = Questions(0, i)
            AllQuestions(1, i) = Questions(1, i)
            AllQuestions(2, i) = Questions(2, i)                    'question
            AllQuestions(3, i) = Questions(3, i)                    '1st multiple choice answer
            AllQuestions(4, i) = Questions(4, i)                    '2nd multiple choice answer
            AllQuestions(5, i) = Questions(5, i)                    '3rd multiple choice answer
            AllQuestions(6, i) = Questions(6, i)                    'correct answer
            AllQuestions(7, i) = Questions(7, i)                    'sequence in which questions are asked
            AllQuestions(8, i) = Questions(8, i)
        Next


#Region "Randomise questions"
        'randomise the question selection

        'set up array to store random selection of questions
        Dim randomarray(total_q) As Integer

        'populate arraylist
        Dim al As New ArrayList
        For i = 0 To total_q
            al.Add(i)
        Next

        'random number generator, select random number from number of questions
        'use random number to select number from array (and remove)
        Rnd = New System.Random
        ' Each pass takes one remaining index at random and removes it, so randomarray ends as a
        ' permutation of 0..total_q with no repeats.
        For m = 0 To total_q
            c = Rnd.Next(0, al.Count)
            randomarray(m) = al(c)
            al.RemoveAt(c)
        Next

        'put selected questions into final question array
        Dim k As Integer = 0
        For k = 0 To total_q
            RandQuestions(0, k) = Questions(0, randomarray(k))                    'name of question set
            RandQuestions(1, k) = Questions(1, randomarray(k))                    'MULTIBLE / TRUEFALSE
            RandQuestions(2, k) = Questions(2, randomarray(k))                    'question
            RandQuestions(3, k) = Questions(3, randomarray(k))                    '1st multiple choice answer
            RandQuestions(4, k) = Questions(4, randomarray(k))                    '2nd multiple choice answer
            RandQuestions(5, k) = Questions(5, randomarray(k))                    '3rd multiple choice answer
            RandQuestions(6, k) = Questions(6, randomarray(k))                    'correct answer
            RandQuestions(7, k) = Questions(7, randomarray(k))                    'sequence in which questions are asked
            RandQuestions(8, k) = Questions(8, randomarray(k))      'explanation
            ' Stops once players × questions per player have been copied, so after Exit For k is
            ' the last filled index. For example, 4 players × 5 questions exits at k = 19, giving
            ' total_q = 19 and 20 entries in RandQuestions.
            If ListBox1.Items.Count * TextBox6.Text = k + 1 Then Exit For
        Next

        'redim to the amount left in random question array
        total_q = Math.Min(k, total_q) ' a loop run to its end leaves k one past the last index

        'shrink array size to number of questions
        ReDim Preserve RandQuestions(8, total_q)

#End Region

    End Sub

    Private Sub Start_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Mega Quiz - " + My.Application.Info.Version.ToString

        'reloadquestionsets..
        loadsets()

        'IMPORTANT select the first textbox
        TextBox5.Focus()

    End Sub

    ''' <summary>
    ''' Lists the .qz files in the application folder in ListBox2 and reads each file's authortable
    ''' into proparray for the hover tooltip.
    ''' </summary>
    Private Sub loadsets()

        ListBox3.Items.Clear()
        ListBox2.Items.Clear()

        'load question sets
        For Each setfile As String In My.Computer.FileSystem.GetFiles( _
            My.Application.Info.DirectoryPath & "\", FileIO.SearchOption.SearchTopLevelOnly, "*.qz")
            ListBox2.Items.Add(IO.Path.GetFileNameWithoutExtension(setfile))
        Next
        'substitute for none found
        If ListBox2.Items.Count = 0 Then ListBox2.Items.Add("No sets installed.")

        '------------------------------------------------------------------------------

        'connection to database
        Dim conn As New OleDb.OleDbConnection
        Dim setfilename As String
        Dim dbAdapter As New OleDb.OleDbDataAdapter

        Dim authordbvar As String
        Dim datecreateddbvar As String
        Dim notesdbvar As String
        Dim authortablefound As Boolean
        authortablefound = True

        Dim i As Integer

        'get the question set infomation
        ReDim Preserve proparray(3, ListBox2.Items.Count - 1)

        For i = 0 To ListBox2.Items.Count - 1

            setfilename = ListBox2.Items.Item(i) & ".qz"
            conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\" & setfilename

            authordbvar = ""
            datecreateddbvar = ""
            notesdbvar = ""


            authortablefound = True
            'does the authortable presently exist
            'fill the db adapter with the table if it is there
            'tblauth is a datatable which holds the db data
            Dim tblauth As New DataTable
            dbAdapter.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM[authortable]")
            dbAdapter.SelectCommand.Connection = conn
            Try
                dbAdapter.Fill(tblauth)
            Catch
                authortablefound = False
                ' "No set properties" is a marker string also compared in ListBox2_MouseMove; both
                ' must stay identical.
                proparray(0, i) = "No set properties"

            End Try

            If authortablefound = True Then
                Try
                    authordbvar = tblauth.Rows.Item(0)("author").ToString
                Catch
                End Try

                Try
                    datecreateddbvar = Strings.Format(CDate(tblauth.Rows.Item(0)("datecreated").ToString), "dd/MM/yyyy")
                Catch
                End Try

                Try
                    notesdbvar = tblauth.Rows.Item(0)("notes").ToString
                Catch
                End Try

                If authordbvar = "" And datecreateddbvar = "" And notesdbvar = "" Then
                    proparray(0, i) = "No set properties"
                    'no set properties to load
                Else
                    proparray(0, i) = "Author: " & authordbvar
                    proparray(1, i) = "Created: " & datecreateddbvar
                    proparray(2, i) = notesdbvar
                    'saved setproperty properties
                End If
            End If

            'close the database connection
            conn.Close()
            conn.Dispose()

            dbAdapter.Dispose()

        Next


    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        addplayer()
        doquestioncount()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If ListBox1.SelectedItems.Count = 0 Then
            MsgBox("Highlight Player names before pressing Remove.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "No Players Selected...")
            Exit Sub
        End If
        ' The last selected item is removed one at a time until nothing is selected, so the
        ' other selected indexes never shift (Mono's ListBox does not move them on a removal).
        Do While ListBox1.SelectedItems.Count > 0
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndices(ListBox1.SelectedIndices.Count - 1))
        Loop
        doquestioncount()
    End Sub

    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyCode = Keys.Enter Then
            addplayer()
            doquestioncount()
        End If
    End Sub

    Private Sub addplayer()

        Dim i As Integer

        If TextBox5.Text = "" Then
            Exit Sub
        End If

        If TextBox5.TextLength > 20 Then
            MsgBox("Player or Team name too long, maximum 20 characters.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Name too long...")
            TextBox5.Text = Microsoft.VisualBasic.Left(TextBox5.Text, 20)
            TextBox5.Focus()
            Exit Sub
        End If

        If ListBox1.Items.Count <> 0 Then
            For i = 0 To ListBox1.Items.Count - 1
                ' Names are compared in proper case, the same form they are stored in, so names
                ' differing only in letter case count as duplicates.
                If ListBox1.Items.Item(i) = StrConv(TextBox5.Text, vbProperCase) Then
                    MsgBox("Player or Team " & StrConv(TextBox5.Text, vbProperCase) & " already in use!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Duplicate Player / Team Name")
                    TextBox5.Text = ""
                    TextBox5.Focus()
                    Exit Sub
                End If
            Next
        End If

        ListBox1.Items.Add(StrConv(TextBox5.Text, vbProperCase))
        TextBox5.Text = ""
        TextBox5.Focus()

    End Sub

    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress

        If Asc(e.KeyChar) = Keys.Back Then Exit Sub

        'comma
        If Asc(e.KeyChar) = 44 Then
            e.Handled = True
        End If

        ' Only backspace and the digits 0 to 9 reach the box; every other typed
        ' character is swallowed.
        If Asc(e.KeyChar) < Keys.D0 Or Asc(e.KeyChar) > Keys.D9 Then
            e.Handled = True
        End If

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim x As Integer = 0
        Dim selectedsets As System.Windows.Forms.ListBox.SelectedObjectCollection
        selectedsets = ListBox2.SelectedItems

        Dim c As Integer

        If selectedsets.Count = 0 Then
            MsgBox("No Available Sets selected.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Nothing selected...")
            Exit Sub
        End If

        If ListBox2.SelectedItem = "No sets installed." Then
            MsgBox("No Available Sets selected.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Nothing selected...")
            Exit Sub
        End If

        For x = 0 To ListBox2.SelectedItems.Count - 1
            For c = 0 To ListBox3.Items.Count - 1
                ' A set already in ListBox3 is skipped, so adding it again never lists it twice.
                If ListBox3.Items.Item(c) = selectedsets.Item(x).ToString Then
                    GoTo nextone
                End If
            Next
            ListBox3.Items.Add(selectedsets.Item(x).ToString)
nextone:
        Next

        My.Application.DoEvents()

        doquestioncount()

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        If ListBox3.SelectedItems.Count = 0 Then
            MsgBox("No Sets selected to remove.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Nothing Selected...")
            Exit Sub
        End If

        Do While ListBox3.SelectedItems.Count > 0
            ListBox3.Items.RemoveAt(ListBox3.SelectedIndices(ListBox3.SelectedIndices.Count - 1))
        Loop
        My.Application.DoEvents()

        doquestioncount()

    End Sub

    ''' <summary>
    ''' Shows the required and available question counts in Label5 and drops any selected set that
    ''' fails to open.
    ''' </summary>
    Private Sub doquestioncount()

        Dim required_q_c As Integer
        Dim required_q_s As String
        Dim i As Integer

        If ListBox1.Items.Count > 0 Then
            If TextBox6.Text <> "" Then
                If CInt(TextBox6.Text) > 0 Then
                    required_q_c = ListBox1.Items.Count * CInt(TextBox6.Text)
                    If required_q_c > 0 Then
                        required_q_s = required_q_c & " questions required "
                        Label5.Text = required_q_s
                    End If
                End If
            End If
        End If

        If ListBox3.Items.Count = 0 Then
            Label5.Text = required_q_s
            Exit Sub
        End If

        'connection to database
        Dim conn As New OleDb.OleDbConnection
        Dim setfilename As String
        Dim ev As Integer

        Dim dbAdapter As New OleDb.OleDbDataAdapter
        Dim dbtable As New DataTable
        Dim numberofrows As Integer = 0
        ' Failed sets are collected and removed after the loop, because removing them inside it
        ' would shift the ListBox3 indexes the loop is walking.
        Dim errorsets(ListBox3.Items.Count) As String
        Dim errorsetcounter As Integer = 0

        'get total number of questions
        For i = 0 To ListBox3.Items.Count - 1
            Try
                setfilename = ListBox3.Items.Item(i) & ".qz"
                conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\" & setfilename
                dbAdapter.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM[questions]")
                dbAdapter.SelectCommand.Connection = conn
                conn.Open()
                dbAdapter.Fill(dbtable)
                ' dbtable is emptied after each set below, so Rows.Count here covers only the
                ' current set.
                numberofrows = numberofrows + dbtable.Rows.Count
            Catch err As Exception
                MsgBox("Error opening set '" & ListBox3.Items.Item(i) & "'" & vbCrLf & vbCrLf & "Removing from selected sets list.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error..")
                errorsets(errorsetcounter) = ListBox3.Items.Item(i)
                errorsetcounter = errorsetcounter + 1
            End Try
            conn.Close()
            conn.Dispose()
            dbtable.Rows.Clear()
            dbtable.Dispose()
            dbAdapter.Dispose()
        Next

        'remove errored files from listbox
        ReDim Preserve errorsets(errorsetcounter - 1)
        For ev = 0 To errorsets.Length - 1
            ListBox3.Items.Remove(errorsets(ev))
        Next

        'required number of questions
        If required_q_s = "" Then
            Label5.Text = numberofrows & " questions in selected sets"
        Else
            Label5.Text = required_q_s & numberofrows & " in selected sets"
        End If

        'colour text according to whether the required qs are more than the ones available
        If TextBox6.Text <> "" Then
            ' Red marks that more questions are required than the selected sets hold.
            If required_q_c > numberofrows Then Label5.ForeColor = Color.Red Else Label5.ForeColor = Color.Black
        End If

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        websets.ShowDialog()
        ' The list is read again, so that the tooltip also knows the sets downloaded there.
        loadsets()
        doquestioncount()
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        doquestioncount()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim i As Integer
        Dim x As Integer

        'copy ALL sets
        If ListBox2.Items.Count = 0 Then Exit Sub

        For i = 0 To ListBox2.Items.Count - 1
            If ListBox2.Items.Item(i) = "No sets installed." Then Exit Sub
            For x = 0 To ListBox3.Items.Count - 1
                If ListBox3.Items.Item(x) = ListBox2.Items.Item(i) Then
                    GoTo nextone
                End If
            Next
            ListBox3.Items.Add(ListBox2.Items.Item(i))
nextone:
        Next

        My.Application.DoEvents()

        doquestioncount()

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ListBox3.Items.Clear()
        My.Application.DoEvents()
        doquestioncount()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bonus.Show()
    End Sub

    Private Sub clocktime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles clocktime.KeyPress

        If Asc(e.KeyChar) = Keys.Back Then Exit Sub

        'comma
        If Asc(e.KeyChar) = 44 Then
            e.Handled = True
        End If

        If Asc(e.KeyChar) < Keys.D0 Or Asc(e.KeyChar) > Keys.D9 Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress

        ' Enter is already handled in KeyDown to add the player.
        If e.KeyChar = ControlChars.Cr Then e.Handled = True

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        sendussets()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        'cleanup temp folder
        Dim files = IO.Directory.GetFiles(IO.Path.GetTempPath, "MQ_tmp*")
        For Each file As String In files
            Try
                IO.File.Delete(file)
            Catch
            End Try
        Next

        Edit.Show()
        Me.Close()

    End Sub

    Private Sub Button10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        AboutBox1.ShowDialog()
    End Sub

    ''' <summary>
    ''' The last hovered index is kept so the tooltip is only reset when the pointer reaches a
    ''' different item, not on every mouse move.
    ''' </summary>
    Public savedindex As Integer = -1
    Private Sub ListBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox2.MouseMove

        Dim index As Integer = ListBox2.IndexFromPoint(e.X, e.Y)

        'target index already shown do nothing
        If index = savedindex Then Exit Sub

        'off listbox object do nothing
        If index = -1 Then
            ' Leaving the items clears the tooltip and resets savedindex, so re-entering the same
            ' item shows it again.
            ToolTip1.SetToolTip(ListBox2, "")
            savedindex = -1

            Exit Sub
        End If

        'show new target
        savedindex = index

        If proparray(0, index) = "No set properties" Then
            ToolTip1.SetToolTip(ListBox2, proparray(0, index))
        Else
            ToolTip1.SetToolTip(ListBox2, proparray(0, index) & vbCrLf & proparray(1, index) & vbCrLf & proparray(2, index))
        End If

    End Sub

End Class

' Handles question-editing commands on the Edit form: adding and deleting question rows, importing
' questions from a text file, opening help topics and the set properties dialog, moving text
' between the question, answer and explanation boxes, and compacting, publishing and deleting the
' open set. Most handlers return early when setopen is empty, which marks that no set is open. The
' status-panel arrows only call the menu handlers for open, validate, compact and publish. Compact
' refuses while hasvalidationerror is set and sets compresseddone on success. Publish refuses
' until compresseddone is set, so the steps must run in that order.
Imports System
Imports System.IO
Imports System.Media
Partial Public Class Edit

#Region " Edit Question Group Fill Triggers "

    ''' <summary>
    ''' Adds a row with type "Question" to the questions table and writes the table through
    ''' QuestionsTableAdapter.Update at once, then selects the new row and opens the editor fields
    ''' for it.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorAddNewItem.Click
        If setopen = "" Then Exit Sub

        ' Commits any pending edit on the current row first, so it is not left half-edited when
        ' the table changes and the position moves.
        Me.QuestionsBindingSource.EndEdit()

        ' Variable to hold new row.
        Dim myRow As DataRow
        myRow = blank_setDataSet.Tables("questions").NewRow
        myRow.Item("type") = "Question"         'set a default type

        ' 'Add' the new DataRow to the table.
        blank_setDataSet.Tables("questions").Rows.Add(myRow)

        ' Update writes the new row to the set before the binding source searches for it.
        QuestionsTableAdapter.Update(blank_setDataSet.Tables("questions"))

        ' The search compares the "seq" column with the row's first item value, so it finds the
        ' new row only when "seq" is the table's first column.
        Me.QuestionsBindingSource.Position = Me.QuestionsBindingSource.Find("seq", myRow.ItemArray(0))

        GroupBox1.Enabled = True
        QuestionTextBox.Focus()

        Label2.Text = "Now choose the question style in the 'Type' field of the 'Question Editor' section"
        Label1.Text = ""

        do_status("edit")

        ' The Panel6 tooltip is cleared and hidden before the type hint, so the two hints never
        ' show together.
        ToolTip1.SetToolTip(Me.Panel6, Nothing)
        ToolTip1.Hide(Me.Panel6)
        ' Once the grid holds more than three rows NewSet becomes False, so the hint on help_type
        ' is shown only while a set has few questions.
        If Me.QuestionsDataGridView.RowCount > 3 Then NewSet = False
        If NewSet Then
            ToolTip1.Show("Now choose the question style", Me.help_type)
        End If

    End Sub


    ''' <summary>
    ''' Deletes every selected grid row through the binding source, then enables the editor fields
    ''' only if rows remain.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        If setopen = "" Then Exit Sub

        For Each row As Windows.Forms.DataGridViewRow In Me.QuestionsDataGridView.SelectedRows
            ' Removed through the binding source, so that the row is deleted from the table (and
            ' the set on saving) and not only from the grid, which is all Mono's Rows.Remove does.
            Me.QuestionsBindingSource.Remove(row.DataBoundItem)
        Next

        Label1.Text = ""

        myposition = -9
        do_status("edit")
        ' With no rows left the editor group is disabled, so its fields cannot be typed into
        ' without a current row.
        If Me.QuestionsDataGridView.RowCount <= 0 Then
            GroupBox1.Enabled = False
        Else
            GroupBox1.Enabled = True
        End If

    End Sub

#End Region

#Region " Status Panel Triggers "

    ''' <summary>
    ''' Each status arrow calls the matching menu handler with Nothing for sender and e, so those
    ''' handlers must not use their arguments; the compact and publish handlers below do not.
    ''' </summary>
    Private Sub status_arrow1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles status_arrow1.Click

        OpenSetToolStripMenuItem_Click(Nothing, Nothing)

    End Sub

    Private Sub status_arrow2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles status_arrow2.Click

        ValidateToolStripMenuItem_Click(Nothing, Nothing)

    End Sub

    Private Sub status_arrow3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles status_arrow3.Click

        CompressToolStripMenuItem_Click(Nothing, Nothing)

    End Sub

    Private Sub status_arrow4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles status_arrow4.Click

        PublishToolStripMenuItem_Click(Nothing, Nothing)

    End Sub

#End Region

#Region "Import from file"
    ''' <summary>
    ''' Reads a user-chosen .txt file in blocks of ImportFormat + 1 non-blank lines separated by
    ''' blank lines, cleans each line and passes it to addrow with a field index, stopping with a
    ''' message at the first malformed block.
    ''' </summary>
    Private Sub ImportQuestionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportQuestionsToolStripMenuItem.Click

        ' Commits the current row's pending edit before the import adds any rows.
        Me.QuestionsBindingSource.EndEdit()

        If setopen = "" Then
            MsgBox("No set open!", MsgBoxStyle.Information, "No set...")
            Exit Sub
        End If

        Dim markpos, fieldnumber, blocklinecount As Integer
        Dim linestart, lastchar As String
        Dim FileLine As Integer

        ' The format dialog sets ImportFormat, the number of lines after the question in each
        ' block, and 0 means it was cancelled. With ImportFormat 2 a block is question, answer,
        ' explanation.
        format.ShowDialog()
        If ImportFormat = 0 Then Exit Sub

        Dim openFileDialog1 As New OpenFileDialog


        ' The last folder used is kept in settings, starting at My Documents the first time.
        If My.Settings.lastimportfolder = "" Then
            My.Settings.lastimportfolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End If
        openFileDialog1.InitialDirectory = My.Settings.lastimportfolder


        openFileDialog1.Title = "Select import text file"
        openFileDialog1.Filter = "Text(txt)|*.txt"
        openFileDialog1.ShowDialog(Me)

        ' The dialog result is not checked; an empty FileName is taken as a cancel.
        If openFileDialog1.FileName = "" Then Exit Sub
        My.Settings.lastimportfolder = My.Computer.FileSystem.GetParentPath(openFileDialog1.FileName)

        My.Application.DoEvents()

        Dim fileextension As String
        ' The filter only suggests .txt, and a name with another extension can be typed in the
        ' dialog, so the extension is checked again here.
        fileextension = LCase(System.IO.Path.GetExtension(openFileDialog1.FileName))
        If fileextension <> ".txt" Then
            MsgBox(fileextension & " is not the correct file type. (.txt required)", MsgBoxStyle.Information, "Wrong file type...")
            Exit Sub
        End If

        Dim filecontents As IO.StreamReader
        ' The reader is closed and disposed on both error exits and after the loop.
        filecontents = New IO.StreamReader(openFileDialog1.FileName)

        markpos = 0
        linestart = ""
        Dim currentline As String = ""
        lastchar = ""
        fieldnumber = 0
        blocklinecount = 0
        FileLine = 0
        Dim FIELDCOUNT As Integer = 0
        ' answerslot is reset before the first addrow call of this import.
        answerslot = 0

        ' The editor group is enabled before any rows are added.
        GroupBox1.Enabled = True

        Dim thisline As String
        Dim temp As String

        ' Each pass handles one line. At end of file ReadLine returns Nothing, and that pass still
        ' runs with temp left empty, so it acts as a closing blank line and reports a block cut
        ' short at the end of the file before the loop condition stops.
        Do

            currentline = ""
            temp = ""
            linestart = ""

            thisline = filecontents.ReadLine()

            ' In Visual Basic a Nothing string equals "", so both an empty line and end of file
            ' skip RemoveSpecial.
            If thisline <> vbNullString Then
                temp = RemoveSpecial(thisline)
            End If

            temp = Replace(temp, vbCrLf, "")
            temp = Replace(temp, vbCr, "")
            temp = Replace(temp, vbLf, "")
            ' Tabs become spaces and runs of spaces shrink in steps, e.g. seven spaces become two
            ' after the six-space replace and then one after the two-space replace.
            temp = Replace(temp, vbTab, " ")
            temp = Replace(temp, "      ", " ")
            temp = Replace(temp, "     ", " ")
            temp = Replace(temp, "    ", " ")
            temp = Replace(temp, "   ", " ")
            temp = Replace(temp, "  ", " ")
            temp = Trim(temp)

            ' FileLine counts every line read, blank ones included, so error messages quote its
            ' 1-based position in the file.
            FileLine += 1

            'check for blank lines, if this is a 3 option import, when we reach it we may not have read 2 lines
            If temp.Length = 0 Then
                ' A blank line ends the current block. blocklinecount above zero means the block ended before
                ' all ImportFormat + 1 lines were read.
                FIELDCOUNT = 0
                If blocklinecount > 0 Then
                    Dim tempstring As String = ""
                    tempstring += "Import file not in correct format, inconsistent number of lines per question"
                    tempstring += " at line " & FileLine & " for the question:"
                    tempstring += vbCrLf & "'" & QuestionTextBox.Text & "'"
                    tempstring += vbCrLf & vbCrLf & "Was expecting the next line to contain"
                    ' fieldnumber holds the last field read, so the message names the one after
                    ' it.
                    If fieldnumber = 1 Then tempstring += " the Answer"
                    If fieldnumber = 2 Then tempstring += If(ImportFormat = 2, " the Explanation", " Alternative Answer1")
                    If fieldnumber = 3 Then tempstring += " Alternative Answer2"
                    If fieldnumber = 4 Then tempstring += " the Explanation"
                    tempstring += ", but line was blank."
                    ' ImportFormat + 1 counts the question line too, e.g. 3 for format 2.
                    tempstring += vbCrLf & vbCrLf & "We required " & ImportFormat + 1 & " lines per question"
                    tempstring += vbCrLf & "Import terminated."
                    MsgBox(tempstring, MsgBoxStyle.Information, "Import Error...")

                    ' After the message the import file is opened with its associated program so
                    ' it can be corrected.
                    Process.Start(openFileDialog1.FileName)

                    openFileDialog1.Dispose()
                    filecontents.Close()
                    filecontents.Dispose()

                    Exit Sub
                End If
            Else
                'count so that we can double check :- 
                'when we get a blank, if the number of linew between is not right, error message
                'to ensure we don't add more than we want to database if they have pasted file with headed at front
                FIELDCOUNT += 1
                ' FIELDCOUNT is reset only at blank lines, so blocks must be separated by one:
                ' with format 2, four non-blank lines in a row give FIELDCOUNT 4 > 3 and stop the
                ' import.
                If FIELDCOUNT > ImportFormat + 1 Then   '+1 includes the question
                    Dim tempstring As String = ""
                    tempstring += "Selected Import Type does not match import file format."
                    tempstring += vbCrLf & vbCrLf & "You selected the import format that's expecting " & ImportFormat + 1 & " lines per question, however import file has more than this."
                    tempstring += vbCrLf & "Import stopped at line " & FileLine
                    MsgBox(tempstring, MsgBoxStyle.Information, "Import Error...")

                    ' The file is opened for correcting, as in the blank-line error above.
                    Process.Start(openFileDialog1.FileName)

                    openFileDialog1.Dispose()
                    filecontents.Close()
                    filecontents.Dispose()

                    Exit Sub
                End If

                ' blocklinecount counts lines of the current block and returns to 0 after the last one, so
                ' blank lines between complete blocks are accepted.
                blocklinecount += 1

                ' Text up to and including the first '.' in the first five characters is dropped,
                ' e.g. '12. Paris' becomes ' Paris', unless that '.' ends the line, as in 'Rome.'.
                linestart = Strings.Left(temp, 5)
                markpos = InStr(linestart, ".", CompareMethod.Text)
                If markpos > 0 And markpos < temp.Length Then currentline = Mid(temp, markpos + 1) Else currentline = temp

                ' fieldnumber wraps from ImportFormat + 1 back to 1 and is not reset by blank
                ' lines. It stays in step only because an incomplete block stops the import.
                fieldnumber += 1
                If fieldnumber > ImportFormat + 1 Then fieldnumber = 1

                ' Next, text up to the first '-', ')' or ']' within the first five characters is
                ' dropped in turn, e.g. 'a) Paris' becomes ' Paris' and '[b] Rome' becomes '
                ' Rome'; unlike the '.' strip, these have no check for the mark ending the line.
                linestart = Strings.Left(currentline, 5)
                markpos = InStr(linestart, "-", CompareMethod.Text)
                If markpos > 0 Then currentline = Mid(currentline, markpos + 1)

                linestart = Strings.Left(currentline, 5)
                markpos = InStr(linestart, ")", CompareMethod.Text)
                If markpos > 0 Then currentline = Mid(currentline, markpos + 1)

                linestart = Strings.Left(currentline, 5)
                markpos = InStr(linestart, "]", CompareMethod.Text)
                If markpos > 0 Then currentline = Mid(currentline, markpos + 1)

                ' Then a '.' in the first two characters of what is left is dropped as well.
                linestart = Strings.Left(currentline, 2)
                markpos = InStr(linestart, ".", CompareMethod.Text)
                If markpos > 0 Then currentline = Mid(currentline, markpos + 1)

                currentline = Trim(currentline)

                lastchar = Strings.Right(currentline, 1)
                ' A line that is empty after stripping adds nothing, yet it has already advanced
                ' fieldnumber and blocklinecount.
                If currentline.Length <> 0 Then

                    ' The question always ends in '?': a trailing ', ., ! or , is replaced,
                    ' otherwise one is added, and the replaces below fold leftovers, e.g. 'Capital
                    ' of France:' becomes 'Capital of France:?' and then 'Capital of France?'.
                    If fieldnumber = 1 Then
                        If lastchar = "'" Or lastchar = "." Or lastchar = "!" Or lastchar = "," Then
                            currentline = Mid(currentline, 1, currentline.Length - 1) & "?"
                        Else
                            lastchar = Strings.Right(currentline, 1)
                            If Not (lastchar = "?") Then currentline = currentline & "?"
                        End If
                        ' These replaces act on the whole line, so a ' ?' or '.?' in the middle of
                        ' it is folded too.
                        currentline = Replace(currentline, "  ?", "?")
                        currentline = Replace(currentline, " ?", "?")
                        currentline = Replace(currentline, ":?", "?")
                        currentline = Replace(currentline, "-?", "?")
                        currentline = Replace(currentline, "!?", "?")
                        currentline = Replace(currentline, "...?", "?")
                        currentline = Replace(currentline, "..?", "?")
                        currentline = Replace(currentline, ".?", "?")

                        addrow(currentline, 1)  'put it in the question field

                    ElseIf fieldnumber = 2 Then
                        ' Answer lines lose one trailing '.', '!' or ',' but keep a '?'.
                        If lastchar = "." Or lastchar = "!" Or lastchar = "," Then currentline = Mid(currentline, 1, currentline.Length - 1)

                        ' we need to put answer into the correct field, so work out which fieldnumber we are on...
                        addrow(currentline, 2) 'Put the row into the db

                    ElseIf fieldnumber = 3 Then
                        If lastchar = "." Or lastchar = "!" Or lastchar = "," Then currentline = Mid(currentline, 1, currentline.Length - 1)

                        ' In format 2 the third line is the explanation, which goes to field 5
                        ' like the fifth line of longer formats.
                        If ImportFormat = 2 Then
                            addrow(currentline, 5) 'Put the row into the database
                        Else
                            addrow(currentline, 3) 'Put the row into the database
                        End If

                    ElseIf fieldnumber = 4 Then
                        If lastchar = "." Or lastchar = "!" Or lastchar = "," Then currentline = Mid(currentline, 1, currentline.Length - 1)

                        addrow(currentline, 4) 'Put the row into the database

                    ElseIf fieldnumber = 5 Then
                        'this is the explanation
                        If lastchar = "." Or lastchar = "!" Or lastchar = "," Then currentline = Mid(currentline, 1, currentline.Length - 1)

                        addrow(currentline, 5) 'Put the row into the database

                    End If
                End If
            End If
            ' The reset marks a complete block, so the blank-line check above reports an error
            ' only while this count is between 1 and ImportFormat.
            If blocklinecount >= ImportFormat + 1 Then
                blocklinecount = 0
            End If
        Loop While Not thisline Is Nothing


        ' Normal end of file: the dialog and reader are released and the form returns to the
        ' open-set status.
        openFileDialog1.Dispose()
        filecontents.Close()
        filecontents.Dispose()

        do_status("open")

        Me.ListBox2.Visible = False

        ToolStripButton1_Click(Nothing, Nothing)
        QuestionTextBox.Focus()

    End Sub
#End Region

#Region "Help"

    ''' <summary>
    ''' Each help button opens a topic of MegaQuizEditor.chm in the application folder: the type
    ''' button opens type.htm and every other one opens other-fields.htm.
    ''' </summary>
    Private Sub help_type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles help_type.Click
        System.Windows.Forms.Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\MegaQuizEditor.chm", HelpNavigator.Topic, "type.htm")
    End Sub

    Private Sub help_answer1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles help_answer1.Click
        System.Windows.Forms.Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\MegaQuizEditor.chm", HelpNavigator.Topic, "other-fields.htm")
    End Sub

    Private Sub help_answer2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles help_answer2.Click
        System.Windows.Forms.Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\MegaQuizEditor.chm", HelpNavigator.Topic, "other-fields.htm")
    End Sub

    Private Sub help_answer3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles help_answer3.Click
        System.Windows.Forms.Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\MegaQuizEditor.chm", HelpNavigator.Topic, "other-fields.htm")
    End Sub

    Private Sub help_correct_answer_number_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles help_correct_answer_number.Click
        System.Windows.Forms.Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\MegaQuizEditor.chm", HelpNavigator.Topic, "other-fields.htm")
    End Sub

    Private Sub help_question_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles help_question.Click
        System.Windows.Forms.Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\MegaQuizEditor.chm", HelpNavigator.Topic, "other-fields.htm")
    End Sub

    Private Sub help_explain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles help_explain.Click
        System.Windows.Forms.Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\MegaQuizEditor.chm", HelpNavigator.Topic, "other-fields.htm")
    End Sub

#End Region

    ''' <summary>
    ''' The dialog opens only when AuthorTableOK is True; otherwise the set is reported as not
    ''' supporting set properties.
    ''' </summary>
    Private Sub SetPropertiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetPropertiesToolStripMenuItem.Click
        If setopen = "" Then
            Exit Sub
        End If

        If AuthorTableOK = True Then
            setproperties.ShowDialog()
            ' ShowDialog does not dispose a form on close, so the default instance is disposed
            ' here and the next call builds a fresh one.
            setproperties.Dispose()
        Else
            MsgBox("Current set does not support set properties.", MsgBoxStyle.Information, "Old question set...")
        End If

    End Sub

    Private Sub EMailSetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EMailSetToolStripMenuItem.Click
        sendussets()

    End Sub

    ''' <summary>
    ''' The move handlers append the source box's text to the end of the target box with no
    ''' separator and then clear the source, e.g. 'Paris' moved onto 'France' gives 'FranceParis';
    ''' an empty source does nothing.
    ''' </summary>
    Private Sub MoveTextToAnswer1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveTextToAnswer1ToolStripMenuItem.Click
        If QuestionTextBox.Text = "" Then
            Exit Sub
        End If

        Q1TextBox.Text = Q1TextBox.Text & QuestionTextBox.Text
        QuestionTextBox.Text = ""
    End Sub

    Private Sub MoveTextToAnswer2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveTextToAnswer2ToolStripMenuItem.Click
        If QuestionTextBox.Text = "" Then
            Exit Sub
        End If

        Q2TextBox.Text = Q2TextBox.Text & QuestionTextBox.Text
        QuestionTextBox.Text = ""
    End Sub

    Private Sub MoveTextToAnswer3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveTextToAnswer3ToolStripMenuItem.Click
        If QuestionTextBox.Text = "" Then
            Exit Sub
        End If

        Q3TextBox.Text = Q3TextBox.Text & QuestionTextBox.Text
        QuestionTextBox.Text = ""
    End Sub

    Private Sub MoveTextToExplainToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveTextToExplainToolStripMenuItem.Click
        If QuestionTextBox.Text = "" Then
            Exit Sub
        End If

        ExplainTextBox.Text = ExplainTextBox.Text & QuestionTextBox.Text
        QuestionTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' ToolStripMenuItem1 to 4 move Q1TextBox, 5 to 8 move Q2TextBox, 9 to 12 move Q3TextBox and 13
    ''' to 16 move ExplainTextBox; each group targets, in order, the question, Q1, Q2, Q3 and
    ''' explanation boxes, skipping its own source.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If Q1TextBox.Text = "" Then
            Exit Sub
        End If

        QuestionTextBox.Text = QuestionTextBox.Text & Q1TextBox.Text
        Q1TextBox.Text = ""
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        If Q1TextBox.Text = "" Then
            Exit Sub
        End If

        Q2TextBox.Text = Q2TextBox.Text & Q1TextBox.Text
        Q1TextBox.Text = ""
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        If Q1TextBox.Text = "" Then
            Exit Sub
        End If

        Q3TextBox.Text = Q3TextBox.Text & Q1TextBox.Text
        Q1TextBox.Text = ""
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        If Q1TextBox.Text = "" Then
            Exit Sub
        End If

        ExplainTextBox.Text = ExplainTextBox.Text & Q1TextBox.Text
        Q1TextBox.Text = ""
    End Sub

    ''' <summary>
    ''' Q2TextBox is the source for items 5 to 8.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        If Q2TextBox.Text = "" Then
            Exit Sub
        End If

        QuestionTextBox.Text = QuestionTextBox.Text & Q2TextBox.Text
        Q2TextBox.Text = ""
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        If Q2TextBox.Text = "" Then
            Exit Sub
        End If

        Q1TextBox.Text = Q1TextBox.Text & Q2TextBox.Text
        Q2TextBox.Text = ""
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        If Q2TextBox.Text = "" Then
            Exit Sub
        End If

        Q3TextBox.Text = Q3TextBox.Text & Q2TextBox.Text
        Q2TextBox.Text = ""
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        If Q2TextBox.Text = "" Then
            Exit Sub
        End If

        ExplainTextBox.Text = ExplainTextBox.Text & Q2TextBox.Text
        Q2TextBox.Text = ""
    End Sub

    ''' <summary>
    ''' Q3TextBox is the source for items 9 to 12.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        If Q3TextBox.Text = "" Then
            Exit Sub
        End If

        QuestionTextBox.Text = QuestionTextBox.Text & Q3TextBox.Text
        Q3TextBox.Text = ""
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        If Q3TextBox.Text = "" Then
            Exit Sub
        End If

        Q1TextBox.Text = Q1TextBox.Text & Q3TextBox.Text
        Q3TextBox.Text = ""
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        If Q3TextBox.Text = "" Then
            Exit Sub
        End If

        Q2TextBox.Text = Q2TextBox.Text & Q3TextBox.Text
        Q3TextBox.Text = ""
    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        If Q3TextBox.Text = "" Then
            Exit Sub
        End If

        ExplainTextBox.Text = ExplainTextBox.Text & Q3TextBox.Text
        Q3TextBox.Text = ""
    End Sub

    ''' <summary>
    ''' ExplainTextBox is the source for items 13 to 16.
    ''' </summary>
    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        If ExplainTextBox.Text = "" Then
            Exit Sub
        End If

        QuestionTextBox.Text = QuestionTextBox.Text & ExplainTextBox.Text
        ExplainTextBox.Text = ""
    End Sub

    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        If ExplainTextBox.Text = "" Then
            Exit Sub
        End If

        Q1TextBox.Text = Q1TextBox.Text & ExplainTextBox.Text
        ExplainTextBox.Text = ""
    End Sub

    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        If ExplainTextBox.Text = "" Then
            Exit Sub
        End If

        Q2TextBox.Text = Q2TextBox.Text & ExplainTextBox.Text
        ExplainTextBox.Text = ""
    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        If ExplainTextBox.Text = "" Then
            Exit Sub
        End If

        Q3TextBox.Text = Q3TextBox.Text & ExplainTextBox.Text
        ExplainTextBox.Text = ""
    End Sub


    ''' <summary>
    ''' Compacts the open set into a temp file, which then replaces it. Only a set that passed
    ''' validation is compacted.
    ''' </summary>
    Private Sub CompressToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompressToolStripMenuItem.Click
        If setopen = "" Then Exit Sub
        ' Compaction needs the last validation to have passed; hasvalidationerror is not changed
        ' here.
        If hasvalidationerror Then
            MsgBox("Validate the set without errors before compacting it.", MsgBoxStyle.Information, "Compact...")
            Exit Sub
        End If

        ' SaveDb runs first so pending edits are in the file that gets compacted.
        SaveDb()
        ' The set file lies in the application folder, named by setopen.
        Dim setfile As String = My.Application.Info.DirectoryPath & "\" & setopen
        Dim tempfile As String = Path.GetTempPath() & "MQ_compact.qnp"
        Try
            ' JRO's CompactDatabase fails when the destination already exists, so a leftover temp
            ' file is removed first.
            If My.Computer.FileSystem.FileExists(tempfile) Then My.Computer.FileSystem.DeleteFile(tempfile)
            ' JRO.JetEngine is created late bound through COM and compacts the Jet 4.0 database
            ' from the set file into the temp file.
            CreateObject("JRO.JetEngine").CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & setfile, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & tempfile)
            ' MoveFile with overwrite True replaces the set with the compacted copy; any failure
            ' above leaves compresseddone unchanged and skips the status update.
            My.Computer.FileSystem.MoveFile(tempfile, setfile, True)
        Catch ex As Exception
            MsgBox("Error compacting set." & ControlChars.CrLf & ex.Message, MsgBoxStyle.Information, "Compact...")
            Exit Sub
        End Try

        ' compresseddone is the flag the publish handler checks.
        compresseddone = True
        do_status("compacted")
        displayDBsize()
    End Sub

    ''' <summary>
    ''' Renames the compacted set from .qnp to .qz, which makes it playable, and closes it.
    ''' </summary>
    Private Sub PublishToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PublishToolStripMenuItem.Click
        If setopen = "" Then Exit Sub
        ' Publishing requires compresseddone from a successful compact.
        If Not compresseddone Then
            MsgBox("Validate and compact the set before publishing it.", MsgBoxStyle.Information, "Publish...")
            Exit Sub
        End If

        ' Saved before the rename so the writes go to the file under its current name.
        SaveDb()
        ' Only the extension changes, e.g. 'history.qnp' becomes 'history.qz', and an existing .qz
        ' of that name is overwritten.
        Dim setname As String = Path.GetFileNameWithoutExtension(setopen)
        Try
            My.Computer.FileSystem.MoveFile(My.Application.Info.DirectoryPath & "\" & setopen, My.Application.Info.DirectoryPath & "\" & setname & ".qz", True)
        Catch ex As Exception
            MsgBox("Error publishing set." & ControlChars.CrLf & ex.Message, MsgBoxStyle.Information, "Publish...")
            Exit Sub
        End Try

        ' The set is closed only after a successful rename; on failure it stays open.
        CloseSetToolStripMenuItem_Click(Nothing, Nothing)
        do_status("published")
        MsgBox("Set '" & setname & "' is published and can be played.", MsgBoxStyle.Information, "Publish...")
    End Sub

    ''' <summary>
    ''' After a Yes, closes the open set and deletes its file.
    ''' </summary>
    Private Sub DeleteSetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSetToolStripMenuItem.Click
        If setopen = "" Then Exit Sub
        ' Any answer but Yes leaves the set untouched.
        If MsgBox("Delete the set '" & setopen & "'?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete Set...") <> MsgBoxResult.Yes Then Exit Sub

        ' The path is built from setopen before the close handler runs, so the delete does not
        ' depend on setopen afterwards.
        Dim setfile As String = My.Application.Info.DirectoryPath & "\" & setopen
        CloseSetToolStripMenuItem_Click(Nothing, Nothing)
        My.Computer.FileSystem.DeleteFile(setfile)
    End Sub

End Class

' Event handlers on the question editor form attach a recorded MP3 to the current question row,
' proper-case question and answer text, build a list of distinct answers, filter the questions
' table from a search box, close the open set and react to a change of question type. The sound
' path runs through a temp file named MQ_tmp.mp3: any old copy is deleted, wfExample is shown
' modally, and whatever file exists afterwards is size-checked and stored as bytes in the row's
' clip cell before SaveDb runs. The handlers share form state (setopen, myposition, NewSet and the
' status set through do_status). Several call SaveDb or EndEdit so that grid edits reach the
' dataset before it is saved, refilled or filtered.
Imports System.IO
Partial Public Class Edit

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Add a sound clip to the selected question
        Dim clipsize As Integer 'KB
        Dim clipbytes() As Byte
        Dim clipstream As FileStream

        ' Both guards must pass before CurrentRow is read below: the grid needs at least one row,
        ' and setopen must hold a set name.
        If QuestionsBindingSource.Count = 0 Then Exit Sub '------------------------------------------------->>>
        If setopen = "" Then Exit Sub '----------------------------------------------------------------------->>>


        'Check that type is compatible with clips

        If Not (QuestionsDataGridView.Item("type", QuestionsDataGridView.CurrentRow.Index).Value = "Sound") _
        And Not (QuestionsDataGridView.Item("type", QuestionsDataGridView.CurrentRow.Index).Value = "Spell") Then
            ' Only Sound and Spell rows may receive a clip here, even though the type-change
            ' handler also lets Picture rows keep one.
            MsgBox("Change Type to Sound or Spell before adding a sound.", MsgBoxStyle.Information, "Wrong type...")
            Exit Sub '---------------------------------------------------------------------------------------------------------->>
        End If

        ' The check runs before the recording dialog opens, so the user is not taken through
        ' recording when the file is absent from the application folder.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\lame.exe") = False Then
            MsgBox("A vital file is missing or has been deleted!" & vbNewLine & _
                  "Repair or reinstall Mega Quiz in 'Windows Control Panel / Add Remove Programs', to fix!", _
                  MsgBoxStyle.Information, "Error, no decoder...")
            Exit Sub
        End If

        ' A stale temp file is removed so that the existence test after the dialog reflects this
        ' run only. A failed delete is ignored, so an old file could then be picked up.
        If My.Computer.FileSystem.FileExists(Path.GetTempPath() & "MQ_tmp.mp3") = True Then
            Try
                File.Delete(Path.GetTempPath() & "MQ_tmp.mp3")
            Catch
            End Try
        End If

        wfExample.ShowDialog()
        wfExample.Dispose()

        ' If the dialog was cancelled or failed, there is no temp file and the row is left
        ' unchanged.
        If Not My.Computer.FileSystem.FileExists(Path.GetTempPath() & "MQ_tmp.mp3") = True Then
            MsgBox("Quiz sound not created.", MsgBoxStyle.Information, "Sound not created...")
            Exit Sub '------------------------------------------------------------------------------------------------------------>>>
        End If

        clipstream = New FileStream(Path.GetTempPath() & "MQ_tmp.mp3", FileMode.Open, FileAccess.Read, FileShare.Read)
        ' The upper bound is Length - 1, so the array holds exactly the file's bytes; for example,
        ' a 51,200-byte file gives indexes 0 to 51,199.
        ReDim clipbytes(clipstream.Length - 1)
        clipstream.Read(clipbytes, 0, clipbytes.Length)

        ' The Double quotient is rounded into the Integer, using banker's rounding at .5. A
        ' 102,400-byte file gives 100 and is accepted, while 103,000 bytes gives 100.59, which
        ' rounds to 101 and is rejected.
        clipsize = clipstream.Length / 1024 'KB
        clipstream.Close()
        If clipsize > 100 Then
            MsgBox("The sound file size is to large reduce the sound length." & vbNewLine & vbNewLine & _
                  "File size: " & FormatNumber(clipsize, 0) & " KB, limit 100 KB", _
                  MsgBoxStyle.Information, "File to large...")
            Exit Sub '--------------------------------------------------------------------------------------------------------------->>>
        End If

        ' The raw MP3 bytes go straight into the current row's clip column, and SaveDb then
        ' persists them.
        QuestionsDataGridView.Item("clip", QuestionsDataGridView.CurrentRow.Index).Value = clipbytes

        SaveDb()
        ' myposition gets -9, the same value closing a set uses. The cell-change handler is then
        ' called directly with Nothing for sender and args.
        myposition = -9
        QuestionsDataGridView_CurrentCellChanged(Nothing, Nothing)

        ' Button2 is shown now that the row has a clip; the type-change handler hides it again
        ' when it clears the clip.
        Button2.Visible = True

        do_status("edit")
        displayDBsize()

        'Remove preview tooltips
        ToolTip1.Hide(help_answer1)
        ToolTip1.Hide(Button1)
        ToolTip1.Hide(Button3)
        ' Restores the answer tooltip and removes the preview tooltips that were set while
        ' recording.
        ToolTip1.SetToolTip(help_answer1, "Correct or alternative answer")
        ToolTip1.SetToolTip(Button1, Nothing)
        ToolTip1.SetToolTip(Button3, Nothing)

        'Next prompt saving
        If TypeComboBox.Text = "Spell" Then Label2.Text = "Next type the correctly spelt word for the spelling clip in 'Answer 1' field"
        ' Balloon prompts appear only for a new set, while the Label2 hint is updated for every
        ' set.
        If NewSet = True Then
            If TypeComboBox.Text = "Spell" Then
                ToolTip1.Show("Type the correctly spelt word", help_answer1)
            End If
        End If

        If TypeComboBox.Text = "Sound" Then Label2.Text = "Next type the correct and alternative answers for the sound clip"
        If NewSet = True Then
            If TypeComboBox.Text = "Sound" Then ToolTip1.Show("Mix the correct and two alternative answers in 'Answer 1, 2 & 3'", help_answer2)
        End If

    End Sub

    ''' <summary>
    ''' Only selected rows are changed. The question, answers and explanation each get ProperCase
    ''' with a different pair of flags. Each answer then loses one trailing mark from the set . ! ?
    ''' , : ; - and only the last character is checked, so two trailing marks leave one behind.
    ''' DBNull cells are skipped. An empty answer is left alone, because Right returns nothing to
    ''' match.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Proper Case Selected Rows
        Dim lastchar As String = ""

        For Each row As DataGridViewRow In QuestionsDataGridView.SelectedRows
            If Not IsDBNull(row.Cells("question").Value) Then row.Cells("question").Value = ProperCase(row.Cells("question").Value, False, True)

            If Not IsDBNull(row.Cells("q1").Value) Then
                row.Cells("q1").Value = ProperCase(row.Cells("q1").Value, True, False)
                lastchar = Strings.Right(row.Cells("q1").Value, 1)
                If lastchar = "." Or lastchar = "!" Or lastchar = "?" Or lastchar = "," Or lastchar = ":" Or lastchar = ";" Or lastchar = "-" Then
                    row.Cells("q1").Value = Mid(row.Cells("q1").Value, 1, row.Cells("q1").Value.length - 1)
                End If
            End If

            If Not IsDBNull(row.Cells("q2").Value) Then
                row.Cells("q2").Value = ProperCase(row.Cells("q2").Value, True, False)
                lastchar = Strings.Right(row.Cells("q2").Value, 1)
                If lastchar = "." Or lastchar = "!" Or lastchar = "?" Or lastchar = "," Or lastchar = ":" Or lastchar = ";" Or lastchar = "-" Then
                    row.Cells("q2").Value = Mid(row.Cells("q2").Value, 1, row.Cells("q2").Value.length - 1)
                End If
            End If

            If Not IsDBNull(row.Cells("q3").Value) Then
                row.Cells("q3").Value = ProperCase(row.Cells("q3").Value, True, False)
                lastchar = Strings.Right(row.Cells("q3").Value, 1)
                If lastchar = "." Or lastchar = "!" Or lastchar = "?" Or lastchar = "," Or lastchar = ":" Or lastchar = ";" Or lastchar = "-" Then
                    row.Cells("q3").Value = Mid(row.Cells("q3").Value, 1, row.Cells("q3").Value.length - 1)
                End If
            End If

            If Not IsDBNull(row.Cells("explain").Value) Then row.Cells("explain").Value = ProperCase(row.Cells("explain").Value, False, False)
        Next
        ' EndEdit commits the changed cells to the binding source, but nothing is saved to the
        ' database here.
        do_status("edit")
        QuestionsBindingSource.EndEdit()
    End Sub

    ''' <summary>
    ''' Works like the selected-rows version but covers every grid row and addresses cells by
    ''' position (1 to 4 and 6, skipping 5), so reordering the grid's columns changes which fields
    ''' are altered. FormattedValue passes the displayed text to ProperCase.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        'Proper Case All Rows
        Dim lastchar As String = ""

        For Each row As DataGridViewRow In QuestionsDataGridView.Rows
            If Not IsDBNull(row.Cells(1).Value) Then row.Cells(1).Value = ProperCase(row.Cells(1).FormattedValue, False, True)

            If Not IsDBNull(row.Cells(2).Value) Then
                row.Cells(2).Value = ProperCase(row.Cells(2).FormattedValue, True, False)
                lastchar = Strings.Right(row.Cells(2).Value, 1)
                If lastchar = "." Or lastchar = "!" Or lastchar = "?" Or lastchar = "," Or lastchar = ":" Or lastchar = ";" Or lastchar = "-" Then
                    row.Cells(2).Value = Mid(row.Cells(2).Value, 1, row.Cells(2).Value.length - 1)
                End If
            End If

            If Not IsDBNull(row.Cells(3).Value) Then
                row.Cells(3).Value = ProperCase(row.Cells(3).FormattedValue, True, False)
                lastchar = Strings.Right(row.Cells(3).Value, 1)
                If lastchar = "." Or lastchar = "!" Or lastchar = "?" Or lastchar = "," Or lastchar = ":" Or lastchar = ";" Or lastchar = "-" Then
                    row.Cells(3).Value = Mid(row.Cells(3).Value, 1, row.Cells(3).Value.length - 1)
                End If
            End If

            If Not IsDBNull(row.Cells(4).Value) Then
                row.Cells(4).Value = ProperCase(row.Cells(4).FormattedValue, True, False)
                lastchar = Strings.Right(row.Cells(4).Value, 1)
                If lastchar = "." Or lastchar = "!" Or lastchar = "?" Or lastchar = "," Or lastchar = ":" Or lastchar = ";" Or lastchar = "-" Then
                    row.Cells(4).Value = Mid(row.Cells(4).Value, 1, row.Cells(4).Value.length - 1)
                End If
            End If

            If Not IsDBNull(row.Cells(6).Value) Then row.Cells(6).Value = ProperCase(row.Cells(6).FormattedValue, False, False)
        Next
        do_status("edit")
        QuestionsBindingSource.EndEdit()
    End Sub

    ''' <summary>
    ''' The toolbar button toggles the word list: a click while it is visible hides it, and
    ''' otherwise the list is rebuilt from scratch. ListBox4 is hidden first so that only one list
    ''' shows at a time.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Dim itemindex As Integer
        Dim rowindex As Integer

        'Make a wordlist

        If ListBox2.Visible = True Then
            ListBox2.Visible = False
            Exit Sub '------------------------------------------------->>
        Else
            ListBox4.Visible = False
            ListBox2.Items.Clear()
        End If

        ' Each row's q1, q2 and q3 are added in turn unless DBNull or blank. Each value is checked
        ' against every item already listed, and a match jumps to the next answer's label, so
        ' "Red" in two rows appears once. Blankness is tested on the trimmed text, but the
        ' untrimmed value is stored, so " Red" and "Red" both appear.
        For rowindex = 0 To QuestionsDataGridView.Rows.Count - 1

            'Answer 1
            If Not IsDBNull(QuestionsDataGridView.Item("q1", rowindex).Value) Then
                If Not Trim(QuestionsDataGridView.Item("q1", rowindex).Value) = "" Then
                    For itemindex = 0 To ListBox2.Items.Count - 1
                        If ListBox2.Items.Item(itemindex) = QuestionsDataGridView.Item("q1", rowindex).Value Then GoTo Answer2 ' duplicate entry omit
                    Next
                    ListBox2.Items.Add(QuestionsDataGridView.Item("q1", rowindex).Value)
                End If
            End If

Answer2:
            'Answer 2
            If Not IsDBNull(QuestionsDataGridView.Item("q2", rowindex).Value) Then
                If Not Trim(QuestionsDataGridView.Item("q2", rowindex).Value) = "" Then
                    For itemindex = 0 To ListBox2.Items.Count - 1
                        If ListBox2.Items.Item(itemindex) = QuestionsDataGridView.Item("q2", rowindex).Value Then GoTo Answer3 ' duplicate entry omit
                    Next
                    If Not Trim(QuestionsDataGridView.Item("q2", rowindex).Value) = "" Then ListBox2.Items.Add(QuestionsDataGridView.Item("q2", rowindex).Value)
                End If
            End If

Answer3:
            'Answer 3
            If Not IsDBNull(QuestionsDataGridView.Item("q3", rowindex).Value) Then
                If Not Trim(QuestionsDataGridView.Item("q3", rowindex).Value) = "" Then
                    For itemindex = 0 To ListBox2.Items.Count - 1
                        If ListBox2.Items.Item(itemindex) = QuestionsDataGridView.Item("q3", rowindex).Value Then GoTo NextRow ' duplicate entry omit
                    Next
                    If Not Trim(QuestionsDataGridView.Item("q3", rowindex).Value) = "" Then ListBox2.Items.Add(QuestionsDataGridView.Item("q3", rowindex).Value)
                End If
            End If

NextRow:
        Next

        ListBox2.Visible = True

    End Sub

    ''' <summary>
    ''' Saves first so that unsaved edits are not lost when Fill reloads the table. Clearing the
    ''' search box then raises TextChanged if it held text, which reruns the filter with only
    ''' wildcards around nothing.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        SaveDb()
        Me.QuestionsTableAdapter.Fill(Me.Blank_setDataSet.questions)
        ToolStripTextBox2.Text = ""
    End Sub

    ''' <summary>
    ''' Saving on focus stores pending edits before typing starts to replace the table contents
    ''' through FilterAll.
    ''' </summary>
    Private Sub ToolStripTextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox2.GotFocus
        SaveDb()
    End Sub

    Private Sub ToolStripTextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox2.TextChanged
        ' Every keystroke reruns the query, with the same %text% pattern passed in all five
        ' parameters. A query error is shown in a message box and not rethrown, so the table keeps
        ' its previous contents.
        Try
            Me.QuestionsTableAdapter.FilterAll(Me.Blank_setDataSet.questions, "%" + ToolStripTextBox2.Text + "%", "%" + ToolStripTextBox2.Text + "%", _
                                               "%" + ToolStripTextBox2.Text + "%", "%" + ToolStripTextBox2.Text + "%", "%" + ToolStripTextBox2.Text + "%")
        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closing discards the dataset without calling SaveDb. setopen is cleared, so the sound
    ''' handler exits early until another set is opened. myposition returns to -9, and GroupBox1 is
    ''' disabled.
    ''' </summary>
    Private Sub CloseSetToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseSetToolStripMenuItem.Click
        'File Menu

        Label1.Text = ""
        setopen = ""
        Me.Blank_setDataSet.Clear()
        myposition = -9
        GroupBox1.Enabled = False
        ListBox2.Visible = False
        ListBox4.Visible = False
        Me.Text = "Mega Quiz Editor"
        Label2.Text = "Select File, Open or New Set and follow the prompts..."

        do_status("closed")

    End Sub

    ''' <summary>
    ''' Entering the Type field only updates the guidance text.
    ''' </summary>
    Private Sub TypeComboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TypeComboBox.Enter
        Label1.Text = ""
        Label2.Text = "Now choose the question style in the 'Type' field of the 'Question Editor' section"
    End Sub

    Private Sub TypeComboBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TypeComboBox.Leave
        ' Commits the chosen type to the binding source when focus leaves the combo box.
        QuestionsBindingSource.EndEdit()
    End Sub

    Private Sub TypeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TypeComboBox.SelectedIndexChanged
        ' Spell and Conundrum use a single answer, so Q2 and Q3 are cleared and hidden and the
        ' correct answer is forced to "1". Switching back to another type shows the boxes again
        ' but does not restore their cleared text.
        If TypeComboBox.Text = "Spell" Or TypeComboBox.Text = "Conundrum" Then
            Q3TextBox.Text = ""
            Q2TextBox.Text = ""
            Q3TextBox.Visible = False
            Q2TextBox.Visible = False
            help_answer2.Visible = False
            help_answer3.Visible = False
            AnswerComboBox.Text = "1"
        Else
            Q3TextBox.Visible = True
            Q2TextBox.Visible = True
            help_answer2.Visible = True
            help_answer3.Visible = True
        End If

        ' Any balloon left over from an earlier type choice is hidden before the new type's prompt
        ' is shown.
        ToolTip1.Hide(help_type)
        ToolTip1.Hide(help_question)

        If TypeComboBox.Text = "Spell" Then
            ToolTip1.SetToolTip(help_type, "Sound clip of a word to be spelt")
            Label2.Text = "Next type the spelling hint in the 'Question' field"
            If NewSet = True Then ToolTip1.Show("Next type the spelling hint", help_question)
        End If

        If TypeComboBox.Text = "Conundrum" Then
            ToolTip1.SetToolTip(help_type, "Jumbled word or phrase used in bonus rounds")
            Label2.Text = "Next type the conundrum hint in the 'Question' field"
            If NewSet = True Then ToolTip1.Show("Next type the conundrum hint", help_question)
        End If

        If TypeComboBox.Text = "Picture" Then
            ToolTip1.SetToolTip(help_type, "Picture question that is also used in bonus rounds")
            Label2.Text = "Next type the picture question text in the 'Question' field"
            If NewSet = True Then ToolTip1.Show("Next type the picture question", help_question)
        End If

        If TypeComboBox.Text = "Sound" Then
            ToolTip1.SetToolTip(help_type, "A sound recording")
            Label2.Text = "Next type the sound question text in the 'Question' field"
            If NewSet = True Then ToolTip1.Show("Next type the sound question", help_question)
        End If

        If TypeComboBox.Text = "Question" Then
            ToolTip1.SetToolTip(help_type, "Text based quiz question")
            Label2.Text = "Next type the question text in the 'Question' field"
            If NewSet = True Then ToolTip1.Show("Next type the question", help_question)
        End If

        do_status("edit")

        ' The edit is committed before the grid's type cell is read below, so that the check sees
        ' the newly chosen type.
        Me.QuestionsBindingSource.EndEdit()

        'Remove sound or picture
        Try
            ' Only Sound, Picture and Spell rows keep clip data. For example, switching a Sound
            ' row to Question clears its clip, hides the picture and Button2, and commits again.
            ' Any exception, such as when no current row exists, is swallowed.
            If Me.QuestionsDataGridView.RowCount > 0 Then
                If Not (QuestionsDataGridView.Item("type", QuestionsDataGridView.CurrentRow.Index).Value = "Sound") _
                And Not (QuestionsDataGridView.Item("type", QuestionsDataGridView.CurrentRow.Index).Value = "Picture") _
                And Not (QuestionsDataGridView.Item("type", QuestionsDataGridView.CurrentRow.Index).Value = "Spell") Then
                    If Not IsDBNull(QuestionsDataGridView.Item("clip", QuestionsDataGridView.CurrentRow.Index).Value) Then
                        QuestionsDataGridView.Item("clip", QuestionsDataGridView.CurrentRow.Index).Value = Nothing
                        PictureBox1.Visible = False
                        PictureBox1.Image = Nothing
                        Button2.Visible = False
                        Me.QuestionsBindingSource.EndEdit()
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub AnswerComboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnswerComboBox.Enter
        ' Entering the answer selector only updates the guidance text to point at the optional
        ' explanation.
        Label2.Text = "Next you can optionally add some text as an explanation for the question and answer"
    End Sub

End Class

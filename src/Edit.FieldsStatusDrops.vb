' Gives live feedback while a quiz question is edited in the Edit form and imports files dropped
' onto it. Entering a field switches its tooltips and the guidance in Label2 by the value in
' TypeComboBox. Typing shows a length count against a per-field limit in Label1, and leaving a
' field commits the bound row through QuestionsBindingSource. Every focused text change and every
' change of the correct-answer number calls do_status("edit"), which clears the shared
' hasvalidationerror and compresseddone flags and dims the later status icons. The four drop
' targets share one sequence: adddropped for each file, then SaveDb, then a grid refresh and the
' results window.
Imports System.IO
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Partial Public Class Edit

#Region "TEXT CHANGED"

    ''' <summary>
    ''' Rebuilds the tooltips for the answer field each time it gains focus. All five balloons are
    ''' hidden first so that one left by another field does not stay open. The type blocks are
    ''' separate If tests on the same text, so at most one matches. A type outside the five leaves
    ''' Label2 with its old text. The pop-up hint toward the answer-number field appears only while
    ''' NewSet is True.
    ''' </summary>
    Private Sub Q1TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Q1TextBox.Enter
        ' Shows only the current length on entry. The "remaining" count appears once the user
        ' starts typing.
        Label1.Text = "Answer1 Length " & Q1TextBox.Text.Length
        ToolTip1.Hide(Button1)
        ToolTip1.Hide(Button3)
        ToolTip1.Hide(help_answer1)
        ToolTip1.Hide(help_answer2)
        ToolTip1.Hide(help_answer3)
        ToolTip1.SetToolTip(help_answer1, "Correct or alternative answer")
        ToolTip1.SetToolTip(help_answer2, "Correct or alternative answer")
        ToolTip1.SetToolTip(help_answer3, "Correct or alternative answer")

        ' Spell and Conundrum always use answer 1, so the guidance names that number. The other
        ' types ask the user to choose one.
        If TypeComboBox.Text = "Spell" Then
            ToolTip1.SetToolTip(Button1, "Add Spelling sound clip")
            Label2.Text = "Next, ensure 1 is selected in the 'Correct Answer#' field"
            If NewSet = True Then
                ToolTip1.Show("Always set to 1 for Spelling", help_correct_answer_number)
            Else
            End If
        End If
        If TypeComboBox.Text = "Conundrum" Then
            ToolTip1.SetToolTip(help_answer1, "Conundrum word or phrase")
            Label2.Text = "Next, ensure 1 is selected in the 'Correct Answer#' field"
            If NewSet = True Then
                ToolTip1.Show("Always set to 1 for Conundrum", help_correct_answer_number)
            Else
            End If
        End If

        If TypeComboBox.Text = "Picture" Then
            ToolTip1.SetToolTip(Button3, "Add Picture")
            Label2.Text = "Next, select the number for the correct answer in the 'Correct Answer#' field"
            If NewSet = True Then
                ToolTip1.Show("Select matching correct answer number", help_correct_answer_number)
            Else
            End If
        End If
        If TypeComboBox.Text = "Sound" Then
            ToolTip1.SetToolTip(Button1, "Add Sound clip")
            Label2.Text = "Next, select the number for the correct answer in the 'Correct Answer#' field"
            If NewSet = True Then
                ToolTip1.Show("Select matching correct answer number", help_correct_answer_number)
            Else
            End If
        End If
        If TypeComboBox.Text = "Question" Then
            ToolTip1.SetToolTip(help_answer1, "Correct or alternative answer")
            ToolTip1.SetToolTip(help_answer2, "Correct or alternative answer")
            ToolTip1.SetToolTip(help_answer3, "Correct or alternative answer")
            Label2.Text = "Next, select the number for the correct answer in the 'Correct Answer#' field"
            If NewSet = True Then
                ToolTip1.Show("Select matching correct answer number", help_correct_answer_number)
            Else
            End If
        End If

    End Sub

    ''' <summary>
    ''' EndEdit commits the pending value to the current row of the binding source. The other
    ''' fields' Leave handlers do the same, so moving between fields saves each change in turn.
    ''' </summary>
    Private Sub Q1TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Q1TextBox.Leave
        QuestionsBindingSource.EndEdit()
    End Sub

    ''' <summary>
    ''' The Focused test limits this to typing by the user, so text loaded by the binding when the
    ''' row changes neither updates Label1 nor marks the set as edited. The limit is 30 for
    ''' Conundrum and 112 for every other type. For example, a 35-character conundrum shows "[5 to
    ''' many]", and a 100-character answer of any other type shows "[12 remaining]".
    ''' </summary>
    Private Sub Q1TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Q1TextBox.TextChanged
        If Q1TextBox.Focused = True Then
            If TypeComboBox.Text = "Conundrum" Then
                If Q1TextBox.Text.Length > 30 Then
                    Label1.Text = "Conundrum Answer Length " & Q1TextBox.Text.Length & "  [" & Q1TextBox.Text.Length - 30 & " to many]"
                Else
                    Label1.Text = "Conundrum Answer  Length " & Q1TextBox.Text.Length & "  [" & 30 - Q1TextBox.Text.Length & " remaining]"
                End If
            Else
                If Q1TextBox.Text.Length > 112 Then
                    Label1.Text = "Answer1 Length " & Q1TextBox.Text.Length & "  [" & Q1TextBox.Text.Length - 112 & " to many]"
                Else
                    Label1.Text = "Answer1 Length " & Q1TextBox.Text.Length & "  [" & 112 - Q1TextBox.Text.Length & " remaining]"
                End If
            End If
            ' Marks the set as edited, which clears the validation and compression flags through
            ' do_status.
            do_status("edit")
        End If
    End Sub

    ''' <summary>
    ''' Sets the hint for the question field by type and tells the user the next step. The NewSet
    ''' balloons point at the next control in that type's workflow: the sound button, the first
    ''' answer, the picture button or the second answer.
    ''' </summary>
    Private Sub QuestionTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuestionTextBox.Enter
        Label1.Text = "Question Length " & QuestionTextBox.Text.Length
        ToolTip1.Hide(help_question)
        If TypeComboBox.Text = "Spell" Then
            ToolTip1.SetToolTip(help_question, "Spelling hint")
            Label2.Text = "Next press the 'Add Sound' button to add a sound clip of the spelling"
            If NewSet = True Then
                ' This overload places the balloon at x = 1 and y = Button1.Height relative to the
                ' button, which puts it just below the button's left edge.
                ToolTip1.Show("Add the recording of the word to be spelt", Button1, 1, Button1.Height)
            Else
            End If
        End If
        If TypeComboBox.Text = "Conundrum" Then
            ToolTip1.SetToolTip(help_question, "Conundrum hint")
            Label2.Text = "Next type the conundrum word or phrase in 'Answer 1' field. (Spell the conundrum correctly, the program will automatically jumble the word/s)"
            If NewSet = True Then
                ToolTip1.Show("The conundrum word or phrase", help_answer1)
            Else
            End If
        End If
        If TypeComboBox.Text = "Picture" Then
            ToolTip1.SetToolTip(help_question, "Picture question")
            Label2.Text = "Next press the 'Add Picture' button to add the image. (JPG image size is 238 x 182 pixels)"
            If NewSet = True Then
                ToolTip1.Show("Next, Click to add the picture", Button3, 1, Button3.Height)
            Else
            End If
        End If
        If TypeComboBox.Text = "Sound" Then
            ToolTip1.SetToolTip(help_question, "Sound clip question")
            Label2.Text = "Next press the 'Add Sound' button to add a sound clip"
            If NewSet = True Then
                ToolTip1.Show("Click to add the sound clip", Button1, 1, Button1.Height)
            Else
            End If
        End If
        If TypeComboBox.Text = "Question" Then
            ToolTip1.SetToolTip(help_question, "Quiz question")
            Label2.Text = "Next mix the correct and two alternative answers in 'Answer 1, 2 or 3' fields"
            If NewSet = True Then
                ToolTip1.Show("Mix the correct and two alternative answers in 'Answer 1, 2 & 3'", help_answer2)
            Else
            End If
        End If

    End Sub

    Private Sub QuestionTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuestionTextBox.Leave
        QuestionsBindingSource.EndEdit()
    End Sub

    ''' <summary>
    ''' Uses the same focused-only rule as the answer fields, with a limit of 142. For example, 150
    ''' characters shows "[8 to many]".
    ''' </summary>
    Private Sub QuestionTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuestionTextBox.TextChanged
        If QuestionTextBox.Focused = True Then
            If QuestionTextBox.Text.Length > 142 Then
                Label1.Text = "Question Length " & QuestionTextBox.Text.Length & "  [" & QuestionTextBox.Text.Length - 142 & " to many]"
            Else
                Label1.Text = "Question Length " & QuestionTextBox.Text.Length & "  [" & 142 - QuestionTextBox.Text.Length & " remaining]"
            End If
            do_status("edit")
        End If
    End Sub


    Private Sub Q2TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Q2TextBox.Enter
        Label1.Text = "Answer2 Length " & Q2TextBox.Text.Length
    End Sub

    Private Sub Q2TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Q2TextBox.Leave
        QuestionsBindingSource.EndEdit()
    End Sub

    ''' <summary>
    ''' Unlike answer 1, answers 2 and 3 keep the 112 limit whatever the question type.
    ''' </summary>
    Private Sub Q2TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Q2TextBox.TextChanged
        If Q2TextBox.Focused = True Then
            If Q2TextBox.Text.Length > 112 Then
                Label1.Text = "Answer2 Length " & Q2TextBox.Text.Length & "  [" & Q2TextBox.Text.Length - 112 & " to many]"
            Else
                Label1.Text = "Answer2 Length " & Q2TextBox.Text.Length & "  [" & 112 - Q2TextBox.Text.Length & " remaining]"
            End If
            do_status("edit")
        End If
    End Sub

    Private Sub Q3TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Q3TextBox.Enter
        Label1.Text = "Answer3 Length " & Q3TextBox.Text.Length
    End Sub

    Private Sub Q3TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Q3TextBox.Leave
        QuestionsBindingSource.EndEdit()
    End Sub

    Private Sub Q3TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Q3TextBox.TextChanged
        If Q3TextBox.Focused = True Then
            If Q3TextBox.Text.Length > 112 Then
                Label1.Text = "Answer3 Length " & Q3TextBox.Text.Length & "  [" & Q3TextBox.Text.Length - 112 & " to many]"
            Else
                Label1.Text = "Answer3 Length " & Q3TextBox.Text.Length & "  [" & 112 - Q3TextBox.Text.Length & " remaining]"
            End If
            do_status("edit")
        End If
    End Sub

    Private Sub ExplainTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExplainTextBox.Enter
        Label1.Text = "Explain Length " & ExplainTextBox.Text.Length
    End Sub

    Private Sub ExplainTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExplainTextBox.Leave
        QuestionsBindingSource.EndEdit()
    End Sub

    ''' <summary>
    ''' The explanation shares the question's limit of 142. For example, 20 characters shows "[122
    ''' remaining]".
    ''' </summary>
    Private Sub ExplainTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExplainTextBox.TextChanged
        If ExplainTextBox.Focused = True Then
            If ExplainTextBox.Text.Length > 142 Then
                Label1.Text = "Explain Length " & ExplainTextBox.Text.Length & "  [" & ExplainTextBox.Text.Length - 142 & " to many]"
            Else
                Label1.Text = "Explain Length " & ExplainTextBox.Text.Length & "  [" & 142 - ExplainTextBox.Text.Length & " remaining]"
            End If
            do_status("edit")
        End If

    End Sub

    ''' <summary>
    ''' Accepts "1", "2", "3" or an empty entry. Any other text shows a message and sends focus back
    ''' to the combo box. In that case EndEdit is skipped, so the typed value is not committed to
    ''' the row.
    ''' </summary>
    Private Sub AnswerComboBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnswerComboBox.Leave
        If AnswerComboBox.Text <> "1" And AnswerComboBox.Text <> "2" And AnswerComboBox.Text <> "3" And AnswerComboBox.Text <> "" And Not IsDBNull(AnswerComboBox.Text) Then
            MsgBox("Incorrect answer number, choice is 1,2 or 3", MsgBoxStyle.Information, "Error...")
            AnswerComboBox.Focus()
        Else
            QuestionsBindingSource.EndEdit()
        End If
    End Sub

    ''' <summary>
    ''' Runs after a correct-answer number is chosen and moves the guidance on to the optional
    ''' explanation. The balloon is hidden before its tooltip text is replaced.
    ''' </summary>
    Private Sub AnswerComboBox_SelectedIndexChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles AnswerComboBox.SelectedIndexChanged
        ToolTip1.Hide(help_correct_answer_number)
        ToolTip1.SetToolTip(help_correct_answer_number, "Matching correct answer number")
        ToolTip1.SetToolTip(help_explain, "Optional question fact or explanation")
        Label2.Text = "Next, you can type a fact or explanation for the question in the 'Explain' field"
        If NewSet = True Then
            ' The third argument is a duration in milliseconds, so this balloon closes by itself
            ' after four seconds.
            ToolTip1.Show("Optional question fact or explanation", help_explain, 4000)
        Else
        End If

        do_status("edit")
    End Sub

#End Region

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        ' Opens the compiled help file in the application's directory at its table of contents,
        ' passing "editor.htm" as the topic parameter.
        Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\MegaQuizEditor.chm", HelpNavigator.TableOfContents, "editor.htm")
    End Sub

    ''' <summary>
    ''' Lights the workflow icons up to the given stage: open, then edit, validate, compress and
    ''' publish, with an arrow between each pair. "closed" disables all nine icons. "open" and
    ''' "edit" enable the first four. "validated" adds validate and its arrow. "compacted" adds
    ''' compress and its arrow, and "published" enables all nine. Any other string changes nothing,
    ''' and matching is exact and case-sensitive.
    ''' </summary>
    Private Sub do_status(ByVal status As String)
        'Display status images
        ' closed
        'open
        'edit
        'validated
        'published

        If status = "closed" Then
            status_open.Enabled = False
            status_arrow1.Enabled = False
            status_edit.Enabled = False
            status_arrow2.Enabled = False
            status_validate.Enabled = False
            status_arrow3.Enabled = False
            status_compress.Enabled = False
            status_arrow4.Enabled = False
            status_publish.Enabled = False

        ElseIf status = "open" Then
            status_open.Enabled = True
            status_arrow1.Enabled = True
            status_edit.Enabled = True
            status_arrow2.Enabled = True
            status_validate.Enabled = False
            status_arrow3.Enabled = False
            status_compress.Enabled = False
            status_arrow4.Enabled = False
            status_publish.Enabled = False

        ElseIf status = "edit" Then
            ' Only the "edit" stage touches these shared flags. Any edit therefore counts as
            ' unvalidated and uncompressed until other code sets the flags again.
            hasvalidationerror = True
            compresseddone = False

            status_open.Enabled = True
            status_arrow1.Enabled = True
            status_edit.Enabled = True
            status_arrow2.Enabled = True
            status_validate.Enabled = False
            status_arrow3.Enabled = False
            status_compress.Enabled = False
            status_arrow4.Enabled = False
            status_publish.Enabled = False

        ElseIf status = "validated" Then
            status_open.Enabled = True
            status_arrow1.Enabled = True
            status_edit.Enabled = True
            status_arrow2.Enabled = True
            status_validate.Enabled = True
            status_arrow3.Enabled = True
            status_compress.Enabled = False
            status_arrow4.Enabled = False
            status_publish.Enabled = False

        ElseIf status = "compacted" Then
            status_open.Enabled = True
            status_arrow1.Enabled = True
            status_edit.Enabled = True
            status_arrow2.Enabled = True
            status_validate.Enabled = True
            status_arrow3.Enabled = True
            status_compress.Enabled = True
            status_arrow4.Enabled = True
            status_publish.Enabled = False

        ElseIf status = "published" Then
            status_open.Enabled = True
            status_arrow1.Enabled = True
            status_edit.Enabled = True
            status_arrow2.Enabled = True
            status_validate.Enabled = True
            status_arrow3.Enabled = True
            status_compress.Enabled = True
            status_arrow4.Enabled = True
            status_publish.Enabled = True

        Else

        End If

    End Sub

#Region "DRAG AND DROP"

    ''' <summary>
    ''' Imports files dropped onto the panel. The same sequence is repeated in the handlers for
    ''' Label2, QuestionTextBox and ExplainTextBox, so a change to one should be copied to the other
    ''' three.
    ''' </summary>
    Private Sub Panel6_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel6.DragDrop
        Dim i As Integer

        ' Brings the form to the front, so that the message box or the results window that follows
        ' appears over it.
        Activate()
        ' A caption equal to the bare title means no set is open, so the drop is refused before
        ' anything changes.
        If Text = "Mega Quiz Editor" Then
            MsgBox("You must have a set opened to be able to drag sounds and images into.", _
                    MsgBoxStyle.Information, "Error no set...")
            Return
        End If

        Cursor = Cursors.WaitCursor
        GroupBox1.Enabled = True
        ' Cleared before the files are processed. Whatever it holds afterwards is shown in the
        ' drag_results window.
        imagemodtext = ""
        ' Get Filename(s).  We allowed multiple selection
        ' in Windows Explorer, so it could be more than 1 file.
        ' It is passed in an array as a Drop Item
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            ' Get filenames
            Dim files As String() = DirectCast(e.Data.GetData(DataFormats.FileDrop), _
                  String())
            ' Calls adddropped once per path, in the order the drop delivered them. An empty array
            ' skips the loop but still saves and refreshes.
            For i = 0 To files.Length - 1
                Call adddropped(files(i))
            Next i
            SaveDb() 'must do to force amended procedure code for datagrid double click event
            ' myposition is set to -9 before the grid handler below is called directly.
            myposition = -9
            GroupBox1.Enabled = True
            ' Called with Nothing for both arguments, so the handler must not dereference its
            ' sender or event arguments.
            QuestionsDataGridView_CurrentCellChanged(Nothing, Nothing)
            ' Lets pending window messages run before the current cell is moved, so the grid
            ' reflects the rows the saved data now holds.
            Application.DoEvents()
            ' Moves to column 1 of the first row, if any: files that were all skipped leave an
            ' empty set empty.
            If QuestionsDataGridView.RowCount > 0 Then QuestionsDataGridView.CurrentCell = QuestionsDataGridView(1, 0)
            Cursor = Cursors.Default
            ' Shows the window first and then fills its text box with the collected text.
            drag_results.Show()
            drag_results.RichTextBox1.Text = imagemodtext
            ' Refreshes the displayed database size after new files have been added and saved.
            displayDBsize()
            ListBox2.Visible = False
            ' Runs the toolbar button's handler directly with Nothing arguments, so that handler
            ' must also tolerate a missing sender.
            ToolStripButton1_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Accepts a drag only when it carries file paths. Other data leaves the effect as it was, so
    ''' the panel gives no drop cue and the drop handler is not reached with it.
    ''' </summary>
    Private Sub Panel6_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel6.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    ''' <summary>
    ''' Same drop sequence as Panel6_DragDrop, so the guidance label also accepts files.
    ''' </summary>
    Private Sub Label2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Label2.DragDrop
        Dim i As Integer

        Activate()
        If Text = "Mega Quiz Editor" Then
            MsgBox("You must have a set opened to be able to drag sounds and images into.", _
                    MsgBoxStyle.Information, "Error no set...")
            Return
        End If

        Cursor = Cursors.WaitCursor
        GroupBox1.Enabled = True
        imagemodtext = ""
        ' Get Filename(s).  We allowed multiple selection
        ' in Windows Explorer, so it could be more than 1 file.
        ' It is passed in an array as a Drop Item
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            ' Get filenames
            Dim files As String() = DirectCast(e.Data.GetData(DataFormats.FileDrop), _
                  String())
            For i = 0 To files.Length - 1
                Call adddropped(files(i))
            Next i
            SaveDb() 'must do to force amended procedure code for datagrid double click event
            myposition = -9
            GroupBox1.Enabled = True
            QuestionsDataGridView_CurrentCellChanged(Nothing, Nothing)
            Application.DoEvents()
            ' Selects column 1 of the first row only when the grid has rows. Otherwise the
            ' assignment would index a row that does not exist.
            If QuestionsDataGridView.RowCount > 0 Then QuestionsDataGridView.CurrentCell = QuestionsDataGridView(1, 0)
            Cursor = Cursors.Default
            drag_results.Show()
            drag_results.RichTextBox1.Text = imagemodtext
            displayDBsize()
            ListBox2.Visible = False
            ToolStripButton1_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub Label2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Label2.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub


    ''' <summary>
    ''' Lets the question text box accept a file drag instead of only text. Without it, files
    ''' dropped on the text box would not reach the import.
    ''' </summary>
    Private Sub QuestionTextBox_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles QuestionTextBox.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.All
        End If

    End Sub

    ''' <summary>
    ''' Same drop sequence as Panel6_DragDrop, so files dropped on the question box are imported as
    ''' a whole rather than pasted into its text.
    ''' </summary>
    Private Sub QuestionTextBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles QuestionTextBox.DragDrop
        Dim i As Integer

        Activate()
        If Text = "Mega Quiz Editor" Then
            MsgBox("You must have a set opened to be able to drag sounds and images into.", _
                    MsgBoxStyle.Information, "Error no set...")
            Return
        End If

        Cursor = Cursors.WaitCursor
        GroupBox1.Enabled = True
        imagemodtext = ""
        ' Get Filename(s).  We allowed multiple selection
        ' in Windows Explorer, so it could be more than 1 file.
        ' It is passed in an array as a Drop Item
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            ' Get filenames
            Dim files As String() = DirectCast(e.Data.GetData(DataFormats.FileDrop), _
                  String())
            For i = 0 To files.Length - 1
                Call adddropped(files(i))
            Next i
            SaveDb() 'must do to force amended procedure code for datagrid double click event
            myposition = -9
            GroupBox1.Enabled = True
            QuestionsDataGridView_CurrentCellChanged(Nothing, Nothing)
            Application.DoEvents()
            If QuestionsDataGridView.RowCount > 0 Then QuestionsDataGridView.CurrentCell = QuestionsDataGridView(1, 0)
            Cursor = Cursors.Default
            drag_results.Show()
            drag_results.RichTextBox1.Text = imagemodtext
            displayDBsize()
            ListBox2.Visible = False
            ToolStripButton1_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Same drop sequence as Panel6_DragDrop, applied to the explanation box.
    ''' </summary>
    Private Sub ExplainTextBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
               Handles ExplainTextBox.DragDrop
        Dim i As Integer

        Activate()
        If Text = "Mega Quiz Editor" Then
            MsgBox("You must have a set opened to be able to drag sounds and images into.", _
                    MsgBoxStyle.Information, "Error no set...")
            Return
        End If

        Cursor = Cursors.WaitCursor
        GroupBox1.Enabled = True
        imagemodtext = ""
        ' Get Filename(s).  We allowed multiple selection
        ' in Windows Explorer, so it could be more than 1 file.
        ' It is passed in an array as a Drop Item
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            ' Get filenames
            Dim files As String() = DirectCast(e.Data.GetData(DataFormats.FileDrop), _
                  String())
            For i = 0 To files.Length - 1
                Call adddropped(files(i))
            Next i
            ' Saving straight after the loop writes the new rows before the grid is refreshed and
            ' its first row reselected.
            SaveDb() 'must do to force amended procedure code for datagrid double click event
            myposition = -9
            GroupBox1.Enabled = True
            QuestionsDataGridView_CurrentCellChanged(Nothing, Nothing)
            Application.DoEvents()
            If QuestionsDataGridView.RowCount > 0 Then QuestionsDataGridView.CurrentCell = QuestionsDataGridView(1, 0)
            Cursor = Cursors.Default
            drag_results.Show()
            drag_results.RichTextBox1.Text = imagemodtext
            displayDBsize()
            ListBox2.Visible = False
            ToolStripButton1_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' File-drop filter for the explanation box, the counterpart of QuestionTextBox_DragEnter.
    ''' </summary>
    Private Sub ExplainTextBox_DragEnter(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DragEventArgs) Handles ExplainTextBox.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

#End Region

End Class

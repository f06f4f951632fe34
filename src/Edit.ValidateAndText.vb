' Partial class Edit backs the question-set editor. It copies the selected ListBox2 text into the
' explanation, the clipboard or the find box. It also validates every grid row and lists each
' fault in ListBox4 as "Q<number>. <message>", a format ListBox4_Click parses to jump to that
' question. addrow imports text one line at a time and must get a RowType 1 line before the 2 to 5
' lines of the same question, because only type 1 creates the row and advances the shared
' answerslot. Validation leaves its outcome in hasvalidationerror and skips everything when
' setopen is empty.
Partial Public Class Edit

    ''' <summary>
    ''' Sets the explanation to the selected ListBox2 text when the explanation is empty, and
    ''' otherwise appends that text after one space. In both cases the status is then set to "edit".
    ''' </summary>
    Private Sub CopyToExplinationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToExplinationToolStripMenuItem.Click

        If ExplainTextBox.Text = "" Then
            ExplainTextBox.Text = ListBox2.Text
        Else
            ExplainTextBox.Text = ExplainTextBox.Text & " " & ListBox2.Text
        End If

        do_status("edit")

    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Clipboard.SetText(ListBox2.Text, TextDataFormat.Text)
    End Sub

    Private Sub CopyToFindToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToFindToolStripMenuItem.Click
        ' SaveDb runs before the selected text is placed in the find box on the toolbar.
        SaveDb()
        ToolStripTextBox2.Text = ListBox2.Text
    End Sub


    ''' <summary>
    ''' Checks every row of QuestionsDataGridView against the type, answer, length and binary-data
    ''' rules and ends with set-wide minimums for pictures and conundrums. Each failure adds one
    ''' ListBox4 line, so one row can produce several lines.
    ''' </summary>
    Private Sub ValidateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValidateToolStripMenuItem.Click
        Dim conundrumcount As Integer, picturecount As Integer

        ' With no set open nothing is cleared or checked, and hasvalidationerror keeps whatever
        ' value it had.
        If setopen = "" Then
            'no need to validate
        Else

            ' Validation results replace ListBox2 in the same area of the form.
            If ListBox4.Visible = False Then
                ListBox2.Visible = False
                ListBox4.Visible = True
            End If

            Call SaveDb()

            ListBox4.Items.Clear()

            Dim row As DataGridViewRow
            Dim cliptype As Object
            picturecount = 0
            conundrumcount = 0

            ' Reset on each run so failures from an earlier run do not carry over.
            hasvalidationerror = False

            ' The column layout is taken from the messages: 0 type, 1 question, 2 to 4 answers, 5
            ' correct answer number, 6 explanation and 7 binary data.
            For Each row In QuestionsDataGridView.Rows
                'no question
                If row.Cells(1).FormattedValue = "" Then
                    hasvalidationerror = True
                    ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "No Question")
                End If

                ' The limit is inclusive, so a question of exactly 142 characters passes.
                If row.Cells(1).FormattedValue.length > 142 Then
                    hasvalidationerror = True
                    ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "Question to long " & row.Cells(1).FormattedValue.length & " (Max 142)")
                End If

                ' no question type
                If row.Cells(0).FormattedValue = "" Then
                    hasvalidationerror = True
                    ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "No question type")
                End If

                'no answer1
                If row.Cells(2).FormattedValue = "" Then
                    hasvalidationerror = True
                    ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "No answer 1")
                End If

                'no answer2
                If row.Cells(3).FormattedValue = "" Then
                    ' Conundrum and Spell rows need only answer 1, so empty answers 2 and 3 are
                    ' errors only for other types.
                    If row.Cells(0).FormattedValue <> "Conundrum" And row.Cells(0).FormattedValue <> "Spell" Then 'conundrums have one answer only
                        hasvalidationerror = True
                        ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "No answer 2")
                    End If
                End If

                'no answer3
                If row.Cells(4).FormattedValue = "" Then
                    If row.Cells(0).FormattedValue <> "Conundrum" And row.Cells(0).FormattedValue <> "Spell" Then 'conundrums have one answer only
                        hasvalidationerror = True
                        ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "No answer 3")
                    End If
                End If

                'answers to long
                If row.Cells(0).FormattedValue = "Conundrum" Then 'conundrums
                    ' Only answer 1 gets the tighter 30-character limit for conundrums. Answers 2
                    ' and 3 are checked against 112 for every type.
                    If row.Cells(2).FormattedValue.length > 30 Then
                        hasvalidationerror = True
                        ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "Conundrum Answer to long " & row.Cells(2).FormattedValue.length & " (Max 30)")
                    End If
                Else
                    If row.Cells(2).FormattedValue.length > 112 Then
                        hasvalidationerror = True
                        ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "Answer1 to long " & row.Cells(2).FormattedValue.length & " (Max 112)")
                    End If

                End If
                If row.Cells(3).FormattedValue.length > 112 Then
                    hasvalidationerror = True
                    ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "Answer2 to long " & row.Cells(3).FormattedValue.length & " (Max 112)")
                End If
                If row.Cells(4).FormattedValue.length > 112 Then
                    hasvalidationerror = True
                    ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "Answer3 to long " & row.Cells(4).FormattedValue.length & " (Max 112)")
                End If


                'answer no 1
                If row.Cells(5).FormattedValue <> "1" And row.Cells(5).FormattedValue <> "2" And row.Cells(5).FormattedValue <> "3" Then
                    ' The correct answer number must be exactly the text "1", "2" or "3", so
                    ' values such as "01" or " 1" fail.
                    hasvalidationerror = True
                    ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "Correct Answer# not 1,2 or 3")
                End If

                'if conundrum answer can only be in slot 1
                If row.Cells(5).FormattedValue <> "1" Then
                    ' A Conundrum or Spell row whose answer number is "2" gets this line and not
                    ' the previous one. An invalid value such as "4" gets both.
                    If row.Cells(0).FormattedValue = "Conundrum" Then
                        hasvalidationerror = True
                        ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "Conundrum but correct answer# is not 1")
                    End If
                End If

                'if spell answer can only be in slot 1
                If row.Cells(5).FormattedValue <> "1" Then
                    If row.Cells(0).FormattedValue = "Spell" Then
                        hasvalidationerror = True
                        ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "Spelling but correct answer# is not 1")
                    End If
                End If

                'explanation
                If row.Cells(6).FormattedValue.length > 142 Then
                    hasvalidationerror = True
                    ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "Explanation to long " & row.Cells(6).FormattedValue.length & " (Max 142)")
                End If

                ' Binary content counts as present only when the cell's runtime type name is
                ' "Byte[]". Any other value type is treated as having no data.
                cliptype = row.Cells(7).Value.GetType

                'if type not picture or sound or spell then must have no bytes object
                If cliptype.name = "Byte[]" And row.Cells(0).FormattedValue <> "Picture" And row.Cells(0).FormattedValue <> "Sound" And _
                                  row.Cells(0).FormattedValue <> "Spell" Then
                    hasvalidationerror = True
                    ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "Has binary data but wrong question type")
                Else
                    ' picturecount counts only Picture rows that really carry bytes.
                    ' conundrumcount below counts every Conundrum row, even one with other errors.
                    If row.Cells(0).FormattedValue = "Picture" And cliptype.name = "Byte[]" Then
                        picturecount = picturecount + 1
                    End If
                End If

                If row.Cells(0).FormattedValue = "Conundrum" Then conundrumcount = conundrumcount + 1
                ' Picture, Sound and Spell rows each require bytes. Spell is listed with Sound in
                ' the message because its data is treated as sound.
                If row.Cells(0).FormattedValue = "Picture" And cliptype.name <> "Byte[]" Then
                    hasvalidationerror = True
                    ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "Has Type Picture but no image data")
                End If

                If row.Cells(0).FormattedValue = "Sound" And cliptype.name <> "Byte[]" Then
                    hasvalidationerror = True
                    ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "Has Type Sound but no sound data")
                End If

                If row.Cells(0).FormattedValue = "Spell" And cliptype.name <> "Byte[]" Then
                    hasvalidationerror = True
                    ListBox4.Items.Add("Q" & row.Index + 1 & ". " & "Has Type Spell but no sound data")
                End If

            Next

            'due to pattern there must be minimum of x% pictures

            If picturecount < Math.Round(QuestionsDataGridView.Rows.Count / 8, 0) Then
                ' Both minimums are one eighth of the row count, rounded by Math.Round's default
                ' to-even rule. For example, 20 rows gives 2.5, which rounds to 2, and 28 rows
                ' gives 3.5, which rounds to 4. With 40 rows and 3 pictures the line reads "2 more
                ' pictures required".
                hasvalidationerror = True
                ListBox4.Items.Add(Math.Round(QuestionsDataGridView.Rows.Count / 8, 0) - picturecount & " more pictures required")
            End If

            If conundrumcount < Math.Round(QuestionsDataGridView.Rows.Count / 8, 0) Then
                hasvalidationerror = True
                ListBox4.Items.Add(Math.Round(QuestionsDataGridView.Rows.Count / 8, 0) - conundrumcount & " more conundrums required")
            End If


            ' Label1 is cleared whatever the outcome.
            Label1.Text = ""
            If hasvalidationerror = False Then
                ' The status becomes "validated" only when no rule failed. "No Errors" and the two
                ' shortage lines contain no dot, so clicking them does nothing.
                do_status("validated")
                ListBox4.Items.Add("No Errors")
                MsgBox("Set has no errors, ready to compact and publish.", MsgBoxStyle.Information, "Validation...")
            Else

                MsgBox("Set has errors, review the list on the right, click on error to locate question in set.", MsgBoxStyle.Information, "Validation...")
            End If

        End If

    End Sub

    Private Sub ListBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox4.Click
        Dim i As Integer
        Dim rowpos As String

        ' The first dot marks the end of the "Q<number>" prefix. Lines without a dot are ignored.
        i = InStr(1, CStr(ListBox4.SelectedItem), ".", CompareMethod.Text)
        If i = 0 Then
            Exit Sub
        End If

        ' For "Q12. No Question" the dot is at 4, and Mid from position 2 for 2 characters gives
        ' "12". That is grid row index 11, hence the minus one below.
        rowpos = Mid(CStr(ListBox4.SelectedItem), 2, i - 2)


        BindingNavigatorPositionItem.Text = rowpos
        ' Mono's BindingNavigator does not act on a typed position, so the row is also moved here.
        QuestionsBindingSource.Position = CInt(rowpos) - 1

        ' Focusing the navigator's position box and then tabbing away lets the navigator act on
        ' the typed number. DoEvents and the 200 ms pause let the move finish before focus goes to
        ' the question text.
        BindingNavigatorPositionItem.Focus()
        SendKeys.Send(vbTab)
        My.Application.DoEvents()
        Threading.Thread.Sleep(200)
        QuestionTextBox.Focus()
        ' Clears any selection so the question text is not highlighted after the jump.
        QuestionTextBox.SelectionLength = 0

    End Sub

    Private Sub QuestionsBindingSource_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles QuestionsBindingSource.AddingNew
        ' Adding a new row clears Label1, just as validation does.
        Label1.Text = ""
    End Sub


    ''' <summary>
    ''' Keeps characters with codes 32 to 122 plus "~" (126). It drops "{", "|" and "}", control
    ''' characters such as tabs and line breaks, and anything beyond ASCII. For example "Café!\n"
    ''' becomes "Caf!". Characters above Int16 range make Convert.ToInt16 throw, and the empty Catch
    ''' simply drops them.
    ''' </summary>
    Private Function RemoveSpecial(ByVal evalstr As String) As String
        Dim result As String
        Dim character As Char
        result = ""
        For Each character In evalstr
            Dim charasint As Integer
            Try
                charasint = Convert.ToInt16(character)
                ' evaluates ASCII value of char
                If charasint >= Asc(" ") And charasint <= 122 Then
                    result = result & character ' Any character between 32 and 122 retained
                End If
                If charasint = Asc("~") Then
                    result = result & character
                End If
            Catch
            End Try
        Next character
        ' Store 'parsed' value as result
        Return result

    End Function

    ''' <summary>
    ''' With blnProperCaseAllWords it capitalises every word through StrConv. Otherwise it trims the
    ''' text and upper-cases the first character and each character two places after ". ", "! " or
    ''' "? ". For example "hi. there! ok" becomes "Hi. There! Ok". Any exception returns the
    ''' original text untrimmed.
    ''' </summary>
    Function ProperCase(ByVal strText As String, Optional ByVal blnProperCaseAllWords As Boolean = False, Optional ByVal IsQuestion As Boolean = False) As String
        Try
            If blnProperCaseAllWords Then
                ProperCase = StrConv(Trim(strText), VbStrConv.ProperCase)
            Else
                Dim strText2 As System.Text.StringBuilder
                strText2 = New System.Text.StringBuilder()
                strText2.Append(Trim(strText))

                ' An empty or all-space input makes Chars(0) throw, so the Catch returns the input
                ' unchanged.
                strText2(0) = UCase(strText2.Chars(0))
                Dim searchAt() As String
                searchAt = {". ", "! ", "? "}
                ProperCase = strText2.ToString

                For index As Integer = 0 To UBound(searchAt)
                    Dim occurAt As Integer
                    Dim startAt As Integer
                    startAt = 1
                    ' Searching from index 1 skips a match at index 0, which is already covered by
                    ' the first-character step.
                    Do While ProperCase.IndexOf(searchAt(index), startAt) > 0
                        occurAt = strText2.ToString.IndexOf(searchAt(index), startAt)
                        strText2.Chars(occurAt + 2) = UCase(strText2.Chars(occurAt + 2))
                        ProperCase = strText2.ToString
                        ' Moving startAt past the current match ensures each occurrence is handled
                        ' once.
                        startAt = occurAt + 2
                    Loop

                Next
            End If

        Catch ex As Exception
            ProperCase = strText
        End Try

        '---if question check and add a question mark----------
        If IsQuestion = True Then
            ' For questions, a final ".", "!", ",", ":", ";" or "-" is replaced by "?". Otherwise
            ' "?" is appended unless it is already there. For example "Who won." becomes "Who
            ' won?", and an empty input ends up as "?".
            Dim lastchar As String
            lastchar = Microsoft.VisualBasic.Right(Trim(ProperCase), 1)
            If lastchar = "." Or lastchar = "!" Or lastchar = "," Or lastchar = ":" Or lastchar = ";" Or lastchar = "-" Then
                If lastchar <> "?" Then ProperCase = Microsoft.VisualBasic.Left(ProperCase, Len(ProperCase) - 1) & "?"
            Else
                If lastchar <> "?" Then ProperCase = ProperCase & "?"
            End If
        End If
    End Function

    ''' <summary>
    ''' Imports one line of text into the current question according to RowType: 1 is the question,
    ''' 2 the correct answer, 3 and 4 the other answers and 5 the explanation. Text longer than 255
    ''' characters is shown in a warning and cut to 255.
    ''' </summary>
    Private Sub addrow(ByVal mytext As String, ByVal RowType As Integer)


        If mytext.Length > 255 Then
            MsgBox("Line length too long truncating to first 255 characters." & vbCrLf & vbCrLf & mytext, MsgBoxStyle.Information, "Warning...")
            mytext = Microsoft.VisualBasic.Left(mytext, 255)
        End If

        If RowType = 1 Then 'question is always first row because sorted by type
            Dim newrow As DataRow
            ' The new row gets type "Question". It is written out through the table adapter and
            ' then located by its "seq" value, taken from the first column, so the text boxes
            ' bound to QuestionsBindingSource edit that row.
            newrow = Blank_setDataSet.Tables("questions").NewRow
            newrow("type") = "Question"
            Blank_setDataSet.Tables("questions").Rows.Add(newrow)
            QuestionsTableAdapter.Update(Blank_setDataSet.questions)
            QuestionsBindingSource.Position = QuestionsBindingSource.Find("seq", newrow.ItemArray(0))
            QuestionTextBox.Text = mytext
            ' answerslot cycles 1, 2, 3, 1… so the correct answer's slot rotates from one imported
            ' question to the next. Starting from 0, the first question puts it in slot 1.
            answerslot = answerslot + 1
            If answerslot = 4 Then
                answerslot = 1
            End If
        End If

        ' The correct answer goes into the slot answerslot names, and the answer number is set to
        ' match. Dots are removed from every answer.
        If RowType = 2 Then 'answer is alaways second row because sorted by type desc
            If answerslot = 1 Then
                Q1TextBox.Text = Replace(mytext, ".", "")
                AnswerComboBox.Text = 1
            Else
                If answerslot = 2 Then
                    Q2TextBox.Text = Replace(mytext, ".", "")
                    AnswerComboBox.Text = 2
                Else
                    If answerslot = 3 Then
                        Q3TextBox.Text = Replace(mytext, ".", "")
                        AnswerComboBox.Text = 3
                    End If
                End If
            End If
        End If

        ' Types 3 and 4 fill the two slots the correct answer left free. For answerslot 1 they go
        ' to 2 and 3, for 2 to 1 and 3, and for 3 to 1 and 2.
        If RowType = 3 Then
            If answerslot = 1 Then
                Q2TextBox.Text = Replace(mytext, ".", "")
            Else
                If answerslot = 2 Then
                    Q1TextBox.Text = Replace(mytext, ".", "")
                Else
                    If answerslot = 3 Then
                        Q1TextBox.Text = Replace(mytext, ".", "")
                    End If
                End If
            End If
        End If
        If RowType = 4 Then
            If answerslot = 1 Then
                Q3TextBox.Text = Replace(mytext, ".", "")
            Else
                If answerslot = 2 Then
                    Q3TextBox.Text = Replace(mytext, ".", "")
                Else
                    If answerslot = 3 Then
                        Q2TextBox.Text = Replace(mytext, ".", "")
                    End If
                End If
            End If
        End If
        If RowType = 5 Then
            ' Tildes and dots are both removed from the explanation.
            mytext = Replace(mytext, "~", "")
            ExplainTextBox.Text = Replace(mytext, ".", "")
        End If
        ' EndEdit commits the text-box values into the current row. DoEvents then lets the form
        ' process the change before the next imported line arrives.
        QuestionsBindingSource.EndEdit()
        My.Application.DoEvents()

    End Sub

End Class

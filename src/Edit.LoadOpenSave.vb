Imports Un4seen.Bass
Imports Un4seen.Bass.AddOn
Imports Un4seen.Bass.AddOn.Fx
Imports System.IO

Partial Public Class Edit

    Private Sub Edit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Changes are written on every close, then control returns to the Start form.
        SaveDb()
        Start.Show()
    End Sub

    Private Sub Edit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 reaches this handler from any child control because KeyPreview is set in
            ' Edit_Load. The help file must sit beside the executable.
            Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\MegaQuizEditor.chm", HelpNavigator.Topic, "main.htm")
        End If
    End Sub

    Private Sub Edit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This line of code loads data into the 'Blank_setDataSet.authortable' table. You can move, or remove it, as needed.
        Me.AuthortableTableAdapter.Fill(Me.Blank_setDataSet.authortable)

        Call BassNet.Registration("registered.user@example.com", "YOUR-BASS-REGISTRATION-KEY")
        ' Device -1 selects the default output device, at 44100 Hz.
        Call Bass.BASS_Init(-1, 44100, BASSInit.BASS_DEVICE_DEFAULT, IntPtr.Zero)
        KeyPreview = True ' Allows form to monitor key depresses to close the form by 'Esc' key, for example.

        myposition = -9 ' force position to show dialogue history
        do_status("closed")
        hasvalidationerror = True
        compresseddone = False
        setopen = ""

        Label2.Visible = True
        Label2.Text = "Press F1 for a quick help guide to making your own question sets or select File, New Set and follow the prompts"

        Do_HelpTips()

    End Sub

    ''' <summary>
    ''' Sets the hover text for each field's help marker in the editing panel.
    ''' </summary>
    Private Sub Do_HelpTips()

        ToolTip1.SetToolTip(Panel1, "")

        ToolTip1.SetToolTip(help_type, "Question style")
        ToolTip1.SetToolTip(help_question, "Question (or Hint if type is Conundrum or Spell)")
        ToolTip1.SetToolTip(help_answer1, "Correct or alternative answer")
        ToolTip1.SetToolTip(help_answer2, "Correct or alternative answer")
        ToolTip1.SetToolTip(help_answer3, "Correct or alternative answer")
        ToolTip1.SetToolTip(help_correct_answer_number, "Matching correct answer number")
        ToolTip1.SetToolTip(help_explain, "Optional question fact or explanation")

    End Sub

    Public Sub SaveDb()
        Try
            ' Validate commits the cell being edited before EndEdit and Update, otherwise the last
            ' typed value would not reach the database.
            Me.Validate()
            Me.QuestionsBindingSource.EndEdit()
            Me.QuestionsTableAdapter.Update(Me.Blank_setDataSet.questions)
        Catch ex As Exception
            MsgBox("An error has occured saving the set." & vbCrLf & ex.Message, MsgBoxStyle.Information, "Error saving set...")
        End Try
        ' AuthorTableOK is False when the open set's author table could not be filled, so only the
        ' questions are saved for such sets.
        If AuthorTableOK Then
            Try
                Me.AuthortableBindingSource.EndEdit()
                Me.AuthortableTableAdapter.Update(Me.Blank_setDataSet.authortable)
            Catch ex As Exception
                MsgBox("An error has occured saving the set properties." & vbCrLf & ex.Message, MsgBoxStyle.Information, "Error saving set...")
            End Try
        End If
    End Sub

    Private Sub OpenSetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenSetToolStripMenuItem.Click

        ' Pending edits are saved before the connection strings change below; afterwards they
        ' would be written to the newly chosen file instead.
        If setopen <> "" Then SaveDb() ' Save currently open set before opening this new set

        Dim ofd As New OpenFileDialog
        ofd.InitialDirectory = My.Application.Info.DirectoryPath & "\"
        ofd.Filter = "Un-Published Sets|*.qnp;|Existing Sets|*.qz"
        ofd.FilterIndex = 1
        ofd.Title = "Select Set to Edit"
        ' The name is cleared so that a cancelled dialog leaves it empty and the check below exits
        ' without opening anything.
        ofd.FileName = ""
        ofd.Multiselect = False
        ofd.ShowDialog()

        If ofd.FileName = "" Then Exit Sub ' no file selected for us to work with

        Dim newname As String
        ' The name keeps everything but the last two characters and appends "qnp", so
        ' "C:\sets\a.qz" becomes "C:\sets\a." plus "qnp", giving "C:\sets\a.qnp". For a .qnp file
        ' this would give "a.qqnp", so that case takes the selected name below instead.
        newname = Microsoft.VisualBasic.Left(ofd.FileName, ofd.FileName.Length - 2) & "qnp"
        ' The comparison is case-sensitive, so only a lower-case ".qz" ending is renamed.
        If Microsoft.VisualBasic.Right(ofd.FileName, 3) = ".qz" Then 'open a published set's questions for editing. Force rename to qnp extension so we cannot publish it
            Try
                ' Overwrite is True, so an existing .qnp of the same name is replaced, and the .qz
                ' file no longer exists after the move.
                My.Computer.FileSystem.MoveFile(ofd.FileName, newname, True)
            Catch ex As Exception
                MsgBox("An error has occured opening existing set.", MsgBoxStyle.Information, "Error opening existing set...")
                Exit Sub
            End Try
        Else
            newname = ofd.FileName
        End If
        ListBox2.Visible = False

        ' The adapter is pointed at the chosen file before Fill, so the grid shows that file's
        ' questions.
        QuestionsTableAdapter.Connection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & newname
        QuestionsTableAdapter.Fill(Blank_setDataSet.questions)

        QuestionsBindingNavigator.BindingSource = QuestionsBindingSource
        QuestionsDataGridView.Sort(QuestionsDataGridView.Columns("seq"), System.ComponentModel.ListSortDirection.Descending) ' seq starts with Zero at the end of the sort order

        setopen = System.IO.Path.GetFileName(newname) ' show open set file name globally
        Text = "Quiz Editor - " & setopen

        AuthorTableOK = True
        ' Now look at the Authors table
        Try
            ' The author table comes from the same file as the questions.
            AuthortableTableAdapter.Connection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & newname
            AuthortableTableAdapter.Fill(Blank_setDataSet.authortable)
        Catch
            ' A set without a readable author table still opens, and SaveDb then skips writing the
            ' author table.
            AuthorTableOK = False
        End Try

        'Questions setup predefined column widths and hides the clip column
        QuestionsDataGridView.Columns("clip").Visible = False ' Never show filename in the grid. Auto-generated hidden field

        QuestionsDataGridView.Columns("seq").Visible = False ' Never show ordinal in the grid. Auto-generated hidden field
        QuestionsDataGridView.ColumnHeadersVisible = True

        QuestionsDataGridView.Columns("seq").Width = 30
        QuestionsDataGridView.Columns("type").Width = 85
        QuestionsDataGridView.Columns("question").Width = 400
        QuestionsDataGridView.Columns("q1").Width = 100
        QuestionsDataGridView.Columns("q2").Width = 100
        QuestionsDataGridView.Columns("q3").Width = 100
        QuestionsDataGridView.Columns("answer").Width = 50
        QuestionsDataGridView.Columns("explain").Width = 200
        QuestionsDataGridView.Columns("q1").HeaderText = "Answer 1"
        QuestionsDataGridView.Columns("q2").HeaderText = "Answer 2"
        QuestionsDataGridView.Columns("q3").HeaderText = "Answer 3"
        QuestionsDataGridView.Columns("answer").HeaderText = "Answer#"
        QuestionsDataGridView.Columns("type").HeaderText = "Type"
        QuestionsDataGridView.Columns("question").HeaderText = "Question"
        QuestionsDataGridView.Columns("explain").HeaderText = "Explanation"

        ' Enable the edit controls if dataset is populated
        If QuestionsDataGridView.RowCount <= 0 Then
            GroupBox1.Enabled = False ' no questions to edit or reset
        Else
            GroupBox1.Enabled = True
        End If

        hasvalidationerror = True
        compresseddone = False
        ToolStripButton1_Click(Nothing, Nothing)

        myposition = -9 ' Reset cursor control back to the questions grid
        QuestionsDataGridView.Focus() ' set focus to the question list
        QuestionsDataGridView_CurrentCellChanged(Nothing, Nothing)
        NewSet = False ' we know we have a questions table with data. Allow user to add new questions in the row
        Label2.Text = "Click the 'Add New Question' icon (yellow plus symbol) to add a new question"
        do_status("open")

    End Sub

    Private Sub QuestionsDataGridView_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles QuestionsDataGridView.CellValidating

        If QuestionsDataGridView.Columns(e.ColumnIndex).Name = "type" Then
            ' An empty type leaves any stored clip untouched. Only Sound, Picture and Spell keep
            ' their media, and they are matched exactly, including case.
            If Not IsDBNull(e.FormattedValue) And e.FormattedValue <> "" Then
                If e.FormattedValue <> "Sound" And e.FormattedValue <> "Picture" And e.FormattedValue <> "Spell" Then
                    ' Erase any prior audio or image value stored for this row and hide extraneous buttons/boxes
                    PictureBox1.Image = Nothing
                    PictureBox1.Visible = False
                    Button2.Visible = False
                    ' CellValidating is raised for the current cell, so CurrentRow.Index addresses
                    ' the row whose type is being changed.
                    QuestionsDataGridView("clip", QuestionsDataGridView.CurrentRow.Index).Value = Nothing
                End If
            End If
        End If

    End Sub

End Class

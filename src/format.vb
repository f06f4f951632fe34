''' <summary>
''' Lets the user pick one of four line layouts for a plain-text question import and stores the
''' choice, 1 to 4, in the shared ImportFormat before closing. Load writes sample layouts into the
''' labels and resets ImportFormat to 0. Each layout has two clickable labels, a description and a
''' sample, and both set the same value. F1 and the help icon open the same help topic.
''' </summary>
Public Class format

    Private Sub format_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 reaches this handler even when a child control has focus, because Load sets
        ' KeyPreview.
        If e.KeyCode = Keys.F1 Then
            ' The help file path is built from the application folder, so the .chm must sit beside
            ' the executable.
            Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\MegaQuizEditor.chm", HelpNavigator.Topic, "import.htm")
        End If
    End Sub

    Private Sub format_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'keyboard shortcut listenter
        KeyPreview = True
        'Label texts
        Label3.Text = "Question1" & vbNewLine & "Correct answer" & vbNewLine & vbNewLine & "Question2" & vbNewLine & "Correct answer" & vbNewLine & "...."
        ' The samples grow by one line per layout: Label3 has 2 lines per question, Label4 has 3,
        ' Label6 has 4 and Label8 has 5. A blank line separates question groups. These counts
        ' match the notes appended to Label2, Label5, Label7 and Label9.
        Label4.Text = "Question1" & vbNewLine & "Correct answer" & vbNewLine & "Explanation" & vbNewLine & vbNewLine & "Question2" & vbNewLine & "Correct answer" & vbNewLine & "Explanation" & vbNewLine & "...."
        Label6.Text = "Question1" & vbNewLine & "Correct answer" & vbNewLine & "Alternative answer" & vbNewLine & "Alternative answer" & vbNewLine & vbNewLine & "Question2" & vbNewLine & "Correct answer" & vbNewLine & "Alternative answer" & vbNewLine & "Alternative answer" & vbNewLine & "...."
        Label8.Text = "Question1" & vbNewLine & "Correct answer" & vbNewLine & "Alternative answer" & vbNewLine & "Alternative answer" & vbNewLine & "Explanation" & vbNewLine & vbNewLine & "Question2" & vbNewLine & "Correct answer" & vbNewLine & "Alternative answer" & vbNewLine & "Alternative answer" & vbNewLine & "Explanation" & vbNewLine & "...."

        ' ImportFormat is module-level and outlives the form. Without this reset, closing the
        ' window without clicking a layout would leave a value from an earlier visit.
        ImportFormat = 0 'reset
        'Top line text
        Label10.Text = "Click the help icon or press F1 if you have not used import as it will save you time and effort!"
        Label10.Text = Label10.Text & vbNewLine & "Basics: Create a document and add all your questions and answers, one per line, leaving at least one blank line between each question group. Save document in plain text (.txt) format and import."
        Label10.Text = Label10.Text & vbNewLine & "You need to have completed your import text document before continuing below..."
        'Complete label text
        Label2.Text = Label2.Text & vbNewLine & vbNewLine & vbNewLine & "(2 lines per question)"
        Label5.Text = Label5.Text & vbNewLine & vbNewLine & "(3 lines per question)"
        Label7.Text = Label7.Text & vbNewLine & vbNewLine & "(4 lines per question)"
        Label9.Text = Label9.Text & vbNewLine & vbNewLine & "(5 lines per question)"
    End Sub


    ''' <summary>
    ''' Labels pair up by value: Label2 and Label3 set 1, Label4 and Label5 set 2, Label6 and Label7
    ''' set 3, and Label8 and Label9 set 4.
    ''' </summary>
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        ' Pass 1 to import module.
        ImportFormat = 1
        ' The value is stored before Close, so it is already set when the form goes away.
        Me.Close()
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        ' Pass 2 to import module.
        ImportFormat = 2
        Me.Close()
    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        ' Pass 3 to import module.
        ImportFormat = 3
        Me.Close()
    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click
        ' Pass 4 to import module.
        ImportFormat = 4
        Me.Close()
    End Sub

    Private Sub help_type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles help_type.Click
        'show help
        Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\MegaQuizEditor.chm", HelpNavigator.Topic, "import.htm")
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        ' Pass 1 to import module.
        ImportFormat = 1
        Me.Close()
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        ' Pass 2 to import module.
        ImportFormat = 2
        Me.Close()
    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click
        ' Pass 3 to import module.
        ImportFormat = 3
        Me.Close()
    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click
        ' Pass 4 to import module.
        ImportFormat = 4
        Me.Close()
    End Sub

End Class

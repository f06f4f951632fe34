''' <summary>
''' Drives the Start screen through its controls to check player entry, the list of installed sets,
''' the question count for the chosen sets, and the checks made when Play is pressed. The screen
''' lists installed sets when it loads, so tests that need sets clear the program folder and build
''' them with Sets.Make before showing a fresh Start. Helpers add players through the name box and
''' its button, give a set an author row, and press a button expecting a single message. The Play
''' test finally reads the loaded and shuffled question arrays and the team names the quiz starts
''' with.
''' </summary>
Public Class StartTests

    ''' <summary>A fresh default Start screen, shown (so its Load lists the installed sets).</summary>
    Private Shared Function Shown() As Start
        ' Setting the default instance to Nothing makes the next access create a new Start, so a
        ' form left over from another test does not carry its lists over.
        Global.Quiz.My.MyProject.Forms.Start = Nothing
        Dim f = Global.Quiz.My.MyProject.Forms.Start
        f.Show()
        Return f
    End Function

    Private Shared Function Items(ByVal lb As ListBox) As Object()
        Return lb.Items.Cast(Of Object).ToArray()
    End Function

    Private Shared Function Qs(ByVal prefix As String, ByVal n As Integer) As Object()()
        ' Rows are named prefix1 to prefixN with answer 1; for example, Qs("Art", 2) gives Art1
        ' and Art2.
        Return Enumerable.Range(1, n).Select(Function(i) Sets.Q("Question", prefix & i, "a", "b", "c", "1")).ToArray()
    End Function

    Private Shared Sub AddPlayers(ByVal f As Start, ByVal ParamArray names As String())
        For Each n In names
            f.TextBox5.Text = n
            f.Button4.PerformClick()
        Next
    End Sub

    ''' <summary>Gives the set file its properties row (author Ann, 5 March 2020, notes).</summary>
    Private Shared Sub Author(ByVal path As String)
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & path)
            c.Open()
            ' There is no WHERE clause, so every row of the template's authortable gets this
            ' author, date and notes.
            Using cmd As New Mono.Data.Sqlite.SqliteCommand("UPDATE authortable SET author = ?, datecreated = ?, notes = ?", c)
                For Each v In New Object() {"Ann", New Date(2020, 3, 5), "Kings and queens"}
                    cmd.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter() With {.Value = v})
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Presses the button and expects exactly one message box starting with the text.</summary>
    Private Shared Sub Says(ByVal b As Button, ByVal text As String)
        Ui.Messages.Clear()
        b.PerformClick()
        ' Assert.Single fails unless the press produced exactly one message, and that message must
        ' start with the text.
        Assert.StartsWith(text, Assert.Single(Ui.Messages))
    End Sub

    <Fact>
    Public Sub PlayersAreProperCasedAndDuplicatesAndLongNamesRefused()
        Ui.Run(Sub()
                   ' This test uses whichever default Start exists and empties its player list
                   ' itself.
                   Dim f = Global.Quiz.My.MyProject.Forms.Start
                   f.Show()
                   f.ListBox1.Items.Clear()
                   f.TextBox5.Text = "ann smith"
                   f.Button4.PerformClick()
                   f.TextBox5.Text = "bob"
                   f.Button4.PerformClick()
                   f.TextBox5.Text = "ANN SMITH"
                   f.Button4.PerformClick()
                   ' Names are proper-cased and the duplicate check ignores case, so ANN SMITH is
                   ' refused as a repeat of Ann Smith.
                   Assert.Equal(New Object() {"Ann Smith", "Bob"}, f.ListBox1.Items.Cast(Of Object).ToArray())
                   Assert.Contains("Player or Team Ann Smith already in use!", Ui.Messages)
                   f.TextBox5.Text = New String("x"c, 21)
                   f.Button4.PerformClick()
                   Assert.Equal(2, f.ListBox1.Items.Count)
                   ' A 21-character name is not added, and the box is left holding 20 characters.
                   Assert.Equal(20, f.TextBox5.Text.Length)
                   f.ListBox1.ClearSelected()
                   Says(f.Button5, "Highlight Player names before pressing Remove.")
               End Sub)
    End Sub

    <Fact>
    Public Sub PlayersAreAddedByEnterAndSelectedOnesRemoved()
        Ui.Run(Sub()
                   Dim f = Shown()
                   For Each n In {"cy young", "dee", "eve"}
                       f.TextBox5.Text = n
                       ' Pressing Enter in the name box must add the name just as Button4 does.
                       Raise(f.TextBox5, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                   Next
                   Assert.Equal(New Object() {"Cy Young", "Dee", "Eve"}, Items(f.ListBox1))
                   f.ListBox1.SetSelected(0, True)
                   f.ListBox1.SetSelected(2, True)
                   f.Button5.PerformClick()
                   ' Removing rows 0 and 2 must leave only the middle name.
                   Assert.Equal(New Object() {"Dee"}, Items(f.ListBox1))
               End Sub)
    End Sub

    <Fact>
    Public Sub InstalledSetsAreListedWithTheirPropertiesOnHover()
        Sets.Clear()
        Dim path = Sets.Make("History", ".qz", Sets.Q("Question", "Who?", "A", "B", "C", "1"))
        Sets.Make("Maths", ".qz")
        Sets.Make("Draft", ".qnp")
        Author(path)
        Ui.Run(Sub()
                   Dim f = Shown()
                   ' Only .qz files are listed, so Draft is left out. The list is sorted here
                   ' because its order is not asserted.
                   Assert.Equal(New Object() {"History", "Maths"}, Items(f.ListBox2).OrderBy(Function(x) x).ToArray())
                   For i = 0 To 1
                       Dim r = f.ListBox2.GetItemRectangle(i)
                       ' Moving the mouse onto each item sets the tooltip for that set: History
                       ' shows its author row, and Maths shows that it has no properties.
                       Raise(f.ListBox2, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, r.X + 2, r.Y + 2, 0))
                       Assert.Equal(If(f.ListBox2.Items(i) = "History", "Author: Ann" & vbCrLf & "Created: 05/03/2020" & vbCrLf & "Kings and queens", "No set properties"),
                                    f.ToolTip1.GetToolTip(f.ListBox2))
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub NoSetsInstalledIsListedAndCannotBeChosen()
        Sets.Clear()
        Ui.Run(Sub()
                   Dim f = Shown()
                   ' With no set files, the list holds a placeholder that cannot be chosen, and
                   ' adding all sets adds nothing.
                   Assert.Equal(New Object() {"No sets installed."}, Items(f.ListBox2))
                   Says(f.Button6, "No Available Sets selected.")
                   f.ListBox2.SelectedIndex = 0
                   Says(f.Button6, "No Available Sets selected.")
                   f.Button3.PerformClick()
                   Assert.Empty(f.ListBox3.Items)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChosenSetsAreCountedAgainstTheQuestionsRequired()
        Sets.Clear()
        Sets.Make("Art", ".qz", Qs("Art", 2))
        Sets.Make("Birds", ".qz", Qs("Birds", 3))
        Sets.Make("Cars", ".qz", Qs("Cars", 1))
        Ui.Run(Sub()
                   Dim f = Shown()
                   AddPlayers(f, "ann")
                   f.TextBox6.Text = "3"
                   f.ListBox2.SelectedItem = "Art"
                   f.Button6.PerformClick()
                   ' 3 questions required against the 2 in Art shows red. Adding all three sets
                   ' gives 2 + 3 + 1 = 6 and turns the label black.
                   Assert.Equal("3 questions required 2 in selected sets", f.Label5.Text)
                   Assert.Equal(System.Drawing.Color.Red, f.Label5.ForeColor)
                   f.Button3.PerformClick()
                   Assert.Equal(New Object() {"Art", "Birds", "Cars"}, Items(f.ListBox3).OrderBy(Function(x) x).ToArray())
                   Assert.Equal("3 questions required 6 in selected sets", f.Label5.Text)
                   Assert.Equal(System.Drawing.Color.Black, f.Label5.ForeColor)
                   f.ListBox3.SetSelected(0, True)
                   f.ListBox3.SetSelected(f.ListBox3.Items.IndexOf("Cars"), True)
                   ' Removing the first item and Cars leaves Birds, whose 3 questions meet the 3
                   ' required.
                   f.Button7.PerformClick()
                   Assert.Equal(New Object() {"Birds"}, Items(f.ListBox3))
                   Assert.Equal("3 questions required 3 in selected sets", f.Label5.Text)
                   f.Button9.PerformClick()
                   Assert.Empty(f.ListBox3.Items)
                   ' Clearing the chosen sets leaves the label with no count.
                   Assert.Equal("3 questions required ", f.Label5.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub UnreadableSetsAreDroppedAndEmptySelectionsRefused()
        Sets.Clear()
        Sets.Make("Art", ".qz", Qs("Art", 2))
        ' A text file with a set extension cannot be opened as a set. Adding all sets reports it
        ' and keeps only Art, whose 2 questions the label then shows.
        File.WriteAllText(Path.Combine(Sets.Folder, "Broken.qz"), "not a set")
        Ui.Run(Sub()
                   Dim f = Shown()
                   f.ListBox2.ClearSelected()
                   Says(f.Button6, "No Available Sets selected.")
                   Says(f.Button7, "No Sets selected to remove.")
                   Says(f.Button3, "Error opening set 'Broken'")
                   Assert.Equal(New Object() {"Art"}, Items(f.ListBox3))
                   Assert.Equal("2 questions in selected sets", f.Label5.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub PlayLoadsAndShufflesTheQuestionsOfAllChosenSetsAndOpensTheQuiz()
        Sets.Clear()
        Author(Sets.Make("Art", ".qz", Qs("Art", 5)))
        Sets.Make("Birds", ".qz", Qs("Birds", 5))
        Ui.Run(Sub()
                   Dim f = Shown()
                   AddPlayers(f, "ann", "bob")
                   f.TextBox6.Text = "5"
                   ' Birds alone is short, so the user adds Art too and presses Play again.
                   f.ListBox2.SelectedItem = "Birds"
                   f.Button6.PerformClick()
                   ' Two players need 2 × 5 = 10 questions and Birds holds 5. After all sets are
                   ' added there are 10.
                   Says(f.Button2, "There are not enough questions")
                   f.Button3.PerformClick()
                   Ui.Messages.Clear()
                   f.Button2.PerformClick()
                   Assert.Empty(Ui.Messages)
                   Assert.True(Global.Quiz.My.MyProject.Forms.quizmain.Visible)
                   ' Row 2 of AllQuestions must hold the text of all ten questions made.
                   ' RandQuestions must hold the same ten in a different order.
                   Dim loaded = Enumerable.Range(0, 10).Select(Function(i) CStr(AllQuestions(2, i))).ToArray()
                   Dim drawn = Enumerable.Range(0, 10).Select(Function(i) RandQuestions(2, i)).ToArray()
                   Assert.Equal(Qs("Art", 5).Concat(Qs("Birds", 5)).Select(Function(q) CStr(q(1))).OrderBy(Function(x) x), loaded.OrderBy(Function(x) x))
                   Assert.Equal(loaded.OrderBy(Function(x) x), drawn.OrderBy(Function(x) x))
                   Assert.NotEqual(loaded, drawn)
                   ' total_q is expected to be 9 with ten questions loaded, and the team names
                   ' come out proper-cased.
                   Assert.Equal(9, total_q)
                   Assert.Equal({"Ann", "Bob"}, {Team(0, 0), Team(0, 1)})
                   Global.Quiz.My.MyProject.Forms.quizmain.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub PlayRefusesBadInput()
        Sets.Clear()
        Sets.Make("Art", ".qz", Qs("Art", 2))
        Ui.Run(Sub()
                   Dim f = Shown()
                   f.clocktime.Text = "9"
                   ' Out-of-range clock times are refused and reset to the nearest bound, 10 or
                   ' 40.
                   Says(f.Button2, "Play against the clock number of seconds too short (min 10 seconds).")
                   Assert.Equal("10", f.clocktime.Text)
                   f.clocktime.Text = "41"
                   Says(f.Button2, "Play against the clock number of seconds too long (max 40 seconds).")
                   Assert.Equal("40", f.clocktime.Text)
                   ' Each refusal is cleared in turn, so the next press reaches the following
                   ' check.
                   Says(f.Button2, "No Team or Player names entered!")
                   AddPlayers(f, "ann")
                   f.TextBox6.Text = ""
                   Says(f.Button2, "Number of Questions not entered!")
                   f.TextBox6.Text = "3"
                   Says(f.Button2, "No Question Sets selected!")
                   f.Button3.PerformClick()
                   f.playmodeFFF.Checked = True
                   ' Play Together is refused with one player and again with five.
                   Says(f.Button2, "When players 'Play Together' the maximum number of players / teams is 4 and the minimum is 2.")
                   AddPlayers(f, "bob", "cy", "dee", "eve")
                   Says(f.Button2, "When players 'Play Together' the maximum")
                   ' 1 player x 3 questions against the 2 in the set: one short.
                   f.playmodeALT.Checked = True
                   f.ListBox1.Items.Clear()
                   AddPlayers(f, "ann")
                   ' In the other mode, a single player needs 3 questions but the set has 2, and
                   ' the message states the total.
                   Says(f.Button2, "There are not enough questions")
                   Assert.Contains("Total questions in selected sets = 2" & vbCrLf, Ui.Messages(0))
                   ' A refused Play must not open the quiz.
                   Assert.False(Global.Quiz.My.MyProject.Forms.quizmain.Visible)
               End Sub)
    End Sub

End Class

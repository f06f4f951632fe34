Public Class StartTests

    <Fact>
    Public Sub PlayersAreProperCasedAndDuplicatesAndLongNamesRefused()
        Ui.Run(Sub()
                   Dim f = Global.Quiz.My.MyProject.Forms.Start
                   f.Show()
                   f.ListBox1.Items.Clear()
                   f.TextBox5.Text = "ann smith"
                   f.Button4.PerformClick()
                   f.TextBox5.Text = "bob"
                   f.Button4.PerformClick()
                   f.TextBox5.Text = "ANN SMITH"
                   f.Button4.PerformClick()
                   Assert.Equal(New Object() {"Ann Smith", "Bob"}, f.ListBox1.Items.Cast(Of Object).ToArray())
                   Assert.Contains("Player or Team Ann Smith already in use!", Ui.Messages)
                   f.TextBox5.Text = New String("x"c, 21)
                   f.Button4.PerformClick()
                   Assert.Equal(2, f.ListBox1.Items.Count)
                   Assert.Equal(20, f.TextBox5.Text.Length)
               End Sub)
    End Sub

    <Fact>
    Public Sub InstalledSetsAreListed()
        Sets.Clear()
        Sets.Make("History", ".qz", Sets.Q("Question", "Who?", "A", "B", "C", "1"))
        Ui.Run(Sub()
                   Dim f As New Start
                   f.Show()
                   Assert.Equal(New Object() {"History"}, f.ListBox2.Items.Cast(Of Object).ToArray())
                   f.Close()
               End Sub)
    End Sub

End Class

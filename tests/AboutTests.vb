''' <summary>
''' Checks two actions run on the UI thread through Ui.Run: the About box opened by the start form's
''' Button10, whose texts a handler queued on Ui.Dialogs reads and then closes with OK, and
''' sendussets, driven by answers queued on Ui.Answers and judged by the messages collected in
''' Ui.Messages.
''' </summary>
Public Class AboutTests

    <Fact>
    Public Sub AboutShowsTheProgramsInfoAndOKClosesIt()
        Ui.Run(Sub()
                   Dim shown As String = Nothing
                   ' Queued before the click so it is waiting when the About box opens; shown is
                   ' only set inside it, so the assertion after the click also proves the box
                   ' appeared.
                   Ui.Dialogs.Enqueue(Sub(d)
                                          Dim a = DirectCast(d, AboutBox1)
                                          shown = String.Join("|", a.Text, a.LabelProductName.Text, a.LabelVersion.Text, a.LabelCopyright.Text, a.LabelCompanyName.Text, a.TextBoxDescription.Text)
                                          a.OKButton.PerformClick()
                                      End Sub)
                   Dim f = Global.Quiz.My.MyProject.Forms.Start
                   f.Show()
                   f.Button10.PerformClick()
                   Assert.Equal("About Mega Quiz|Mega Quiz|Version 1.0.0.0|Copyright © Mega Quiz|Mega Quiz|A quiz game for players and teams, with a question set editor and downloadable question sets.", shown)
                   Assert.False(Global.Quiz.My.MyProject.Forms.AboutBox1.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub EMailCancelDoesNothingAndOKReportsNoMailClient()
        Ui.Run(Sub()
                   ' With Cancel only one message is recorded, so nothing follows the first
                   ' prompt.
                   Ui.Answers.Enqueue(DialogResult.Cancel)
                   sendussets()
                   Assert.Equal(1, Ui.Messages.Count)
                   ' OK goes on to a further message, the one checked last.
                   Ui.Answers.Enqueue(DialogResult.OK)
                   sendussets()
                   Assert.Equal("Unable to locate mail client.", Ui.Messages.Last)
               End Sub)
    End Sub

End Class

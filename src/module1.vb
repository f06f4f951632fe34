''' <summary>
''' Shared quiz state.
''' </summary>
Module Module1
    Public Team(2, 99) As String
    Public AGAINSTTHECLOCK As Boolean
    Public PLAYMODE As String
    Public CLOCKSECONDS As Integer
    Public quizfinished As Boolean
    Public resultsshown As Boolean
    ''' <summary>
    ''' 0 means no choice, and 1 to 4 mean the layouts set by the format window.
    ''' </summary>
    Public ImportFormat As Integer
    Public setopen As String
    Public buzzcolor As Color
    Public teamname As String
    Public AuthorTableOK As Boolean
    Public resizecnt As Integer
    Public CurrentTeam As Integer 'team playing OR being updated
    Public PlayerAnswering As Integer
    Public qpoints As Integer 'total question points collected this team
    Public bonuspoints As Integer 'total question points collected this team
    Public totalpoints As Integer 'student total points
    Public total_q As Integer 'number of questions in set that were played/shown
    Public winnertextarray(99) As String 'holds the winners/losers text info
    Public questions_and_answers As Integer 'number of questions and answers loaded
    Public answered As Boolean
    Public mp3goodcnt As Integer
    Public questions_per_team As Integer 'number of questions every team answers
    Public CurrentQ As Integer
    Public total_questions As Integer
    'holds current set settings read in from text file
    Public setpropsarray(3, 99999) As String
    'holds all questions data: not randomised
    Public Questions(8, 100000) As Object
    'holds all questions data: not randomised
    'added so the orig array stays organised even when random is used.
    Public AllQuestions(8, 100000) As Object
    'holds all questions data after randomizing
    Public RandQuestions(8, 100000) As String
    'show the eMail link if a set is saved in company mode
    Public Sub sendussets()
        Dim options As DialogResult 'exit action option
        options = MessageBox.Show("Sets are held in your folder: " & _
            vbNewLine & My.Application.Info.DirectoryPath & vbNewLine & vbNewLine & _
            "Send us your own completed (published) and tested question sets to make them availble on the Mega Quiz web server. Continue?", _
            "eMail us your Sets...", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
        ' Cancel does nothing; only OK goes on to open mail.
        If options = DialogResult.Cancel Then 'the person wishes to contine without saving
        Else
            Try
                Dim appdir As String = "'" & My.Application.Info.DirectoryPath & "'"
                ' %0D%0A is an encoded line break in the mailto body, giving a blank line, the
                ' quoted folder path, a blank line, then the instruction.
                Dim instruct As String = "%0D%0A" & appdir & "%0D%0A%0D%0A" & " IMPORTANT, attach your new quiz set from the folder name displayed above using the attach file to eMail option." & "%0D%0A"
                'opens the default mail client with a prepared message
                Process.Start("mailto:quizsets@mail.example?Subject=Mega Quiz New Set" & "&Body=" & instruct)
            Catch
                MsgBox("Unable to locate mail client.", MsgBoxStyle.Information, "Error...")
            End Try
        End If
    End Sub
End Module

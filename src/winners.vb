''' <summary>
''' Results dialog: lists the ranking lines that the end of the quiz writes into winnertextarray.
''' </summary>
Public Class winners

    Private Sub winners_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        ListBox1.Items.Clear()
        For Each line As String In winnertextarray
            If line <> "" Then ListBox1.Items.Add(line)
        Next
        resultsshown = True
    End Sub
End Class

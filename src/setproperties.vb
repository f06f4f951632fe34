''' <summary>
''' Form for editing the quiz set's author, creation date and notes, with each control bound to
''' Edit's author binding source; closing it commits the pending edit and saves the database.
''' </summary>
Public Class setproperties

    Private Sub setproperties_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Validating first writes the value still in the focused control to the binding source, so
        ' SaveDb includes the last change.
        Me.Validate()
        Edit.SaveDb()
    End Sub

    Private Sub setproperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Setup the bindings so we update the properties table whenever something changes
        AuthorTextBox.DataBindings.Add("text", Edit.AuthortableBindingSource, "author")
        DatecreatedDateTimePicker.DataBindings.Add("text", Edit.AuthortableBindingSource, "datecreated")
        NotesRichTextBox.DataBindings.Add("text", Edit.AuthortableBindingSource, "notes")

        ' Help text is built here at load time rather than in the designer.
        Label1.Text = "Optional information about the set that gets displayed in the quiz game."
        Label1.Text &= vbCrLf & vbCrLf & "You can use your own name or an alias like 'The Quiz Master' and put any addition details about the quiz in the 'Information' field."
        Label1.Text &= vbCrLf & "This could include information like which country your are in or even an email address."
    End Sub
End Class

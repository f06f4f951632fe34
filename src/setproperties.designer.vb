<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class setproperties
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim NotesLabel As System.Windows.Forms.Label
        Dim DatecreatedLabel As System.Windows.Forms.Label
        Dim AuthorLabel As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(setproperties))
        Me.AuthorTextBox = New System.Windows.Forms.TextBox
        Me.DatecreatedDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.NotesRichTextBox = New System.Windows.Forms.RichTextBox
        NotesLabel = New System.Windows.Forms.Label
        DatecreatedLabel = New System.Windows.Forms.Label
        AuthorLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'NotesLabel
        '
        NotesLabel.AutoSize = True
        NotesLabel.BackColor = System.Drawing.Color.Transparent
        NotesLabel.Location = New System.Drawing.Point(11, 56)
        NotesLabel.Name = "NotesLabel"
        NotesLabel.Size = New System.Drawing.Size(59, 13)
        NotesLabel.TabIndex = 4
        NotesLabel.Text = "Information"
        '
        'DatecreatedLabel
        '
        DatecreatedLabel.AutoSize = True
        DatecreatedLabel.BackColor = System.Drawing.Color.Transparent
        DatecreatedLabel.Location = New System.Drawing.Point(362, 9)
        DatecreatedLabel.Name = "DatecreatedLabel"
        DatecreatedLabel.Size = New System.Drawing.Size(88, 13)
        DatecreatedLabel.TabIndex = 2
        DatecreatedLabel.Text = "Set creation date"
        '
        'AuthorLabel
        '
        AuthorLabel.AutoSize = True
        AuthorLabel.BackColor = System.Drawing.Color.Transparent
        AuthorLabel.Location = New System.Drawing.Point(11, 9)
        AuthorLabel.Name = "AuthorLabel"
        AuthorLabel.Size = New System.Drawing.Size(38, 13)
        AuthorLabel.TabIndex = 0
        AuthorLabel.Text = "Author"
        '
        'AuthorTextBox
        '
        Me.AuthorTextBox.BackColor = System.Drawing.Color.White
        Me.AuthorTextBox.ForeColor = System.Drawing.Color.Black
        Me.AuthorTextBox.Location = New System.Drawing.Point(10, 25)
        Me.AuthorTextBox.MaxLength = 50
        Me.AuthorTextBox.Name = "AuthorTextBox"
        Me.AuthorTextBox.Size = New System.Drawing.Size(346, 20)
        Me.AuthorTextBox.TabIndex = 1
        '
        'DatecreatedDateTimePicker
        '
        Me.DatecreatedDateTimePicker.CalendarForeColor = System.Drawing.Color.Black
        Me.DatecreatedDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DatecreatedDateTimePicker.Location = New System.Drawing.Point(362, 25)
        Me.DatecreatedDateTimePicker.Name = "DatecreatedDateTimePicker"
        Me.DatecreatedDateTimePicker.Size = New System.Drawing.Size(90, 20)
        Me.DatecreatedDateTimePicker.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(10, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(442, 74)
        Me.Label1.TabIndex = 6
        '
        'NotesRichTextBox
        '
        Me.NotesRichTextBox.BackColor = System.Drawing.Color.White
        Me.NotesRichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NotesRichTextBox.ForeColor = System.Drawing.Color.Black
        Me.NotesRichTextBox.Location = New System.Drawing.Point(10, 72)
        Me.NotesRichTextBox.MaxLength = 100
        Me.NotesRichTextBox.Name = "NotesRichTextBox"
        Me.NotesRichTextBox.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.NotesRichTextBox.Size = New System.Drawing.Size(442, 40)
        Me.NotesRichTextBox.TabIndex = 7
        Me.NotesRichTextBox.Text = ""
        '
        'setproperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Global.Quiz.My.Resources.Resources.skin
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(461, 213)
        Me.Controls.Add(Me.NotesRichTextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(NotesLabel)
        Me.Controls.Add(DatecreatedLabel)
        Me.Controls.Add(Me.DatecreatedDateTimePicker)
        Me.Controls.Add(AuthorLabel)
        Me.Controls.Add(Me.AuthorTextBox)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "setproperties"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Set Properties"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AuthorTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DatecreatedDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NotesRichTextBox As System.Windows.Forms.RichTextBox
End Class

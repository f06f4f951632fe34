Imports Un4seen.Bass

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class wfExample
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(wfExample))
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(components)
        Me.ToolStripButton_OpenDialog = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_rewind = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_play = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_playSelected = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_stop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_encode = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_cancel_encoding = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_clear_cues = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripComboBox2 = New System.Windows.Forms.ToolStripComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.selectedlabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.totallabel = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.CountItem = Nothing
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_OpenDialog, Me.ToolStripSeparator1, Me.ToolStripButton_rewind, Me.ToolStripButton_play, Me.ToolStripButton_playSelected, Me.ToolStripButton_stop, Me.ToolStripButton_encode, Me.ToolStripButton_cancel_encoding, Me.BindingNavigatorSeparator2, Me.ToolStripButton_clear_cues, Me.ToolStripButton1, Me.ToolStripProgressBar1, Me.ToolStripComboBox1, Me.ToolStripComboBox2})
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.BindingNavigator1.MoveFirstItem = Nothing
        Me.BindingNavigator1.MoveLastItem = Nothing
        Me.BindingNavigator1.MoveNextItem = Nothing
        Me.BindingNavigator1.MovePreviousItem = Nothing
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Nothing
        Me.BindingNavigator1.Size = New System.Drawing.Size(632, 31)
        Me.BindingNavigator1.TabIndex = 2
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'ToolStripButton_OpenDialog
        '
        Me.ToolStripButton_OpenDialog.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_OpenDialog.Image = CType(resources.GetObject("ToolStripButton_OpenDialog.Image"), System.Drawing.Image)
        Me.ToolStripButton_OpenDialog.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_OpenDialog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_OpenDialog.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.ToolStripButton_OpenDialog.Name = "ToolStripButton_OpenDialog"
        Me.ToolStripButton_OpenDialog.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripButton_OpenDialog.Text = "ToolStripButton1"
        Me.ToolStripButton_OpenDialog.ToolTipText = "Open Source Sound"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripButton_rewind
        '
        Me.ToolStripButton_rewind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_rewind.Image = CType(resources.GetObject("ToolStripButton_rewind.Image"), System.Drawing.Image)
        Me.ToolStripButton_rewind.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_rewind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_rewind.Name = "ToolStripButton_rewind"
        Me.ToolStripButton_rewind.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripButton_rewind.Text = "ToolStripButton1"
        Me.ToolStripButton_rewind.ToolTipText = "Rewind"
        '
        'ToolStripButton_play
        '
        Me.ToolStripButton_play.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_play.Image = CType(resources.GetObject("ToolStripButton_play.Image"), System.Drawing.Image)
        Me.ToolStripButton_play.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_play.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_play.Name = "ToolStripButton_play"
        Me.ToolStripButton_play.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripButton_play.Text = "Start Playing"
        Me.ToolStripButton_play.ToolTipText = "Play All"
        '
        'ToolStripButton_playSelected
        '
        Me.ToolStripButton_playSelected.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_playSelected.Image = CType(resources.GetObject("ToolStripButton_playSelected.Image"), System.Drawing.Image)
        Me.ToolStripButton_playSelected.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_playSelected.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_playSelected.Name = "ToolStripButton_playSelected"
        Me.ToolStripButton_playSelected.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripButton_playSelected.Text = "ToolStripButton1"
        Me.ToolStripButton_playSelected.ToolTipText = "Play Selection"
        '
        'ToolStripButton_stop
        '
        Me.ToolStripButton_stop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_stop.Image = CType(resources.GetObject("ToolStripButton_stop.Image"), System.Drawing.Image)
        Me.ToolStripButton_stop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_stop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_stop.Name = "ToolStripButton_stop"
        Me.ToolStripButton_stop.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripButton_stop.Text = "Stop Playing"
        '
        'ToolStripButton_encode
        '
        Me.ToolStripButton_encode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_encode.Image = CType(resources.GetObject("ToolStripButton_encode.Image"), System.Drawing.Image)
        Me.ToolStripButton_encode.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_encode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_encode.Name = "ToolStripButton_encode"
        Me.ToolStripButton_encode.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripButton_encode.Text = "Record / Save selection"
        Me.ToolStripButton_encode.ToolTipText = "Record / Save Selection"
        '
        'ToolStripButton_cancel_encoding
        '
        Me.ToolStripButton_cancel_encoding.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_cancel_encoding.Image = CType(resources.GetObject("ToolStripButton_cancel_encoding.Image"), System.Drawing.Image)
        Me.ToolStripButton_cancel_encoding.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_cancel_encoding.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_cancel_encoding.Name = "ToolStripButton_cancel_encoding"
        Me.ToolStripButton_cancel_encoding.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripButton_cancel_encoding.Text = "Cancel Save"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripButton_clear_cues
        '
        Me.ToolStripButton_clear_cues.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_clear_cues.Image = CType(resources.GetObject("ToolStripButton_clear_cues.Image"), System.Drawing.Image)
        Me.ToolStripButton_clear_cues.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_clear_cues.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_clear_cues.Name = "ToolStripButton_clear_cues"
        Me.ToolStripButton_clear_cues.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripButton_clear_cues.Text = "Clear Cue points"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.help
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(2, 1, 5, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "Help"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripProgressBar1.AutoSize = False
        Me.ToolStripProgressBar1.Margin = New System.Windows.Forms.Padding(1, 5, 5, 5)
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(120, 18)
        Me.ToolStripProgressBar1.Step = 1
        Me.ToolStripProgressBar1.Visible = False
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.AutoSize = False
        Me.ToolStripComboBox1.BackColor = System.Drawing.Color.White
        Me.ToolStripComboBox1.DropDownWidth = 100
        Me.ToolStripComboBox1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripComboBox1.Items.AddRange(New Object() {"Forward", "Reverse"})
        Me.ToolStripComboBox1.Margin = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(64, 21)
        Me.ToolStripComboBox1.Text = "Direction"
        '
        'ToolStripComboBox2
        '
        Me.ToolStripComboBox2.AutoSize = False
        Me.ToolStripComboBox2.BackColor = System.Drawing.Color.White
        Me.ToolStripComboBox2.DropDownWidth = 100
        Me.ToolStripComboBox2.ForeColor = System.Drawing.Color.Black
        Me.ToolStripComboBox2.Items.AddRange(New Object() {"Slow", "Normal", "Fast"})
        Me.ToolStripComboBox2.Margin = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.ToolStripComboBox2.Name = "ToolStripComboBox2"
        Me.ToolStripComboBox2.Size = New System.Drawing.Size(55, 21)
        Me.ToolStripComboBox2.Text = "Pitch"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(632, 135)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.StatusStrip1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(632, 135)
        Me.Panel1.TabIndex = 3
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Gainsboro
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.selectedlabel, Me.totallabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 113)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(632, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'selectedlabel
        '
        Me.selectedlabel.BackColor = System.Drawing.Color.Transparent
        Me.selectedlabel.Name = "selectedlabel"
        Me.selectedlabel.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.selectedlabel.Size = New System.Drawing.Size(588, 17)
        Me.selectedlabel.Spring = True
        Me.selectedlabel.Text = "selected"
        Me.selectedlabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.selectedlabel.ToolTipText = "Selected sound time "
        '
        'totallabel
        '
        Me.totallabel.BackColor = System.Drawing.Color.Transparent
        Me.totallabel.Name = "totallabel"
        Me.totallabel.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.totallabel.Size = New System.Drawing.Size(29, 17)
        Me.totallabel.Text = "total"
        Me.totallabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.totallabel.ToolTipText = "Total sound length"
        '
        'wfExample
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(632, 166)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BindingNavigator1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(1024, 400)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(640, 200)
        Me.Name = "wfExample"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mega Quiz Sound Editor"
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents ToolStripButton_OpenDialog As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripButton_rewind As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_play As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_playSelected As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_stop As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_encode As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_clear_cues As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_cancel_encoding As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripComboBox2 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents selectedlabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents totallabel As System.Windows.Forms.ToolStripStatusLabel

End Class

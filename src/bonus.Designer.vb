<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class bonus
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
        Me.components = New System.ComponentModel.Container()
        Me.tilesPanel = New System.Windows.Forms.Panel()
        Me.tRandom = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SmoothProgressBar1 = New SPB.SmoothProgressBar()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tilesPanel
        '
        Me.tilesPanel.BackColor = System.Drawing.Color.White
        Me.tilesPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tilesPanel.Location = New System.Drawing.Point(6, 7)
        Me.tilesPanel.Name = "tilesPanel"
        Me.tilesPanel.Size = New System.Drawing.Size(192, 192)
        Me.tilesPanel.TabIndex = 1
        '
        'tRandom
        '
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(26, 161)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Start"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(204, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(160, 192)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Difficulty"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 75)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Select Difficulty Level"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.UseMnemonic = False
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(5, 61)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(152, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "Hard (5x5 tiles) 12 points"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(5, 39)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(152, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "Medium (4x4 tiles) 8 points"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(5, 17)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(152, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "Easy (3x3 tiles) 4 points"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'SmoothProgressBar1
        '
        Me.SmoothProgressBar1.Location = New System.Drawing.Point(6, 207)
        Me.SmoothProgressBar1.Name = "SmoothProgressBar1"
        Me.SmoothProgressBar1.Size = New System.Drawing.Size(358, 14)
        Me.SmoothProgressBar1.TabIndex = 4
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'bonus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackgroundImage = Global.Quiz.My.Resources.Resources.skin
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(374, 230)
        Me.Controls.Add(Me.SmoothProgressBar1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tilesPanel)
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "bonus"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bonus"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents tilesPanel As System.Windows.Forms.Panel
    Friend WithEvents tRandom As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SmoothProgressBar1 As SPB.SmoothProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents tmplasttile As slidePuzzle.ctlTile
#Region " The original menu code "
    Friend WithEvents mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents menuLoad As System.Windows.Forms.MenuItem
    Friend WithEvents menuShuffle As System.Windows.Forms.MenuItem
    Friend WithEvents menuSize As System.Windows.Forms.MenuItem
    Friend WithEvents menu3X3 As System.Windows.Forms.MenuItem
    Friend WithEvents menu4X4 As System.Windows.Forms.MenuItem
    Friend WithEvents menu5X5 As System.Windows.Forms.MenuItem
    Friend WithEvents openFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents menuGridColor As System.Windows.Forms.MenuItem
    Friend WithEvents menuWhite As System.Windows.Forms.MenuItem
    Friend WithEvents menuGreen As System.Windows.Forms.MenuItem
    Friend WithEvents menuBlue As System.Windows.Forms.MenuItem
    Friend WithEvents menuRed As System.Windows.Forms.MenuItem
    Friend WithEvents menuSilver As System.Windows.Forms.MenuItem
#End Region
End Class

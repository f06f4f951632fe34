<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class bonus2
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
        Me.components = New System.ComponentModel.Container
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LabelClue = New System.Windows.Forms.Label
        Me.LabelLettersUsed = New System.Windows.Forms.Label
        Me.LabelWord = New System.Windows.Forms.Label
        Me.SmoothProgressBar1 = New SPB.SmoothProgressBar
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ButtonAND = New System.Windows.Forms.Button
        Me.ButtonHYPHEN = New System.Windows.Forms.Button
        Me.ButtonSTOP = New System.Windows.Forms.Button
        Me.ButtonCOMMA = New System.Windows.Forms.Button
        Me.ButtonM = New System.Windows.Forms.Button
        Me.ButtonN = New System.Windows.Forms.Button
        Me.ButtonB = New System.Windows.Forms.Button
        Me.ButtonV = New System.Windows.Forms.Button
        Me.ButtonC = New System.Windows.Forms.Button
        Me.ButtonX = New System.Windows.Forms.Button
        Me.ButtonZ = New System.Windows.Forms.Button
        Me.ButtonL = New System.Windows.Forms.Button
        Me.ButtonK = New System.Windows.Forms.Button
        Me.ButtonJ = New System.Windows.Forms.Button
        Me.ButtonH = New System.Windows.Forms.Button
        Me.ButtonG = New System.Windows.Forms.Button
        Me.ButtonF = New System.Windows.Forms.Button
        Me.ButtonD = New System.Windows.Forms.Button
        Me.ButtonS = New System.Windows.Forms.Button
        Me.ButtonA = New System.Windows.Forms.Button
        Me.Button0 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.ButtonP = New System.Windows.Forms.Button
        Me.ButtonO = New System.Windows.Forms.Button
        Me.ButtonI = New System.Windows.Forms.Button
        Me.ButtonU = New System.Windows.Forms.Button
        Me.ButtonY = New System.Windows.Forms.Button
        Me.ButtonT = New System.Windows.Forms.Button
        Me.ButtonR = New System.Windows.Forms.Button
        Me.ButtonE = New System.Windows.Forms.Button
        Me.ButtonW = New System.Windows.Forms.Button
        Me.ButtonQ = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Image1
        Me.PictureBox1.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(308, 329)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'LabelClue
        '
        Me.LabelClue.BackColor = System.Drawing.Color.Transparent
        Me.LabelClue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelClue.ForeColor = System.Drawing.Color.DarkBlue
        Me.LabelClue.Location = New System.Drawing.Point(324, 7)
        Me.LabelClue.Name = "LabelClue"
        Me.LabelClue.Size = New System.Drawing.Size(277, 51)
        Me.LabelClue.TabIndex = 1
        Me.LabelClue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelClue.UseMnemonic = False
        '
        'LabelLettersUsed
        '
        Me.LabelLettersUsed.BackColor = System.Drawing.Color.Transparent
        Me.LabelLettersUsed.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLettersUsed.ForeColor = System.Drawing.Color.Red
        Me.LabelLettersUsed.Location = New System.Drawing.Point(327, 59)
        Me.LabelLettersUsed.Name = "LabelLettersUsed"
        Me.LabelLettersUsed.Size = New System.Drawing.Size(274, 28)
        Me.LabelLettersUsed.TabIndex = 3
        Me.LabelLettersUsed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelLettersUsed.UseMnemonic = False
        '
        'LabelWord
        '
        Me.LabelWord.BackColor = System.Drawing.Color.Transparent
        Me.LabelWord.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWord.ForeColor = System.Drawing.Color.DarkBlue
        Me.LabelWord.Location = New System.Drawing.Point(327, 94)
        Me.LabelWord.Name = "LabelWord"
        Me.LabelWord.Size = New System.Drawing.Size(274, 132)
        Me.LabelWord.TabIndex = 4
        Me.LabelWord.Text = "_ _ _ _ _ _ _ _ _ _"
        Me.LabelWord.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelWord.UseMnemonic = False
        '
        'SmoothProgressBar1
        '
        Me.SmoothProgressBar1.BackColor1 = System.Drawing.Color.Transparent
        Me.SmoothProgressBar1.BackColor2 = System.Drawing.Color.Transparent
        Me.SmoothProgressBar1.BackColorStyle = SPB.SmoothProgressBar.ColorStyle.Style2
        Me.SmoothProgressBar1.BackGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.SmoothProgressBar1.BackgroundImage = My.Resources.Resources.skin
        Me.SmoothProgressBar1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SmoothProgressBar1.BarColor1 = System.Drawing.Color.DarkOrange
        Me.SmoothProgressBar1.BarColor2 = System.Drawing.Color.Red
        Me.SmoothProgressBar1.BarColorStyle = SPB.SmoothProgressBar.ColorStyle.Style2
        Me.SmoothProgressBar1.BarGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.SmoothProgressBar1.Location = New System.Drawing.Point(610, 7)
        Me.SmoothProgressBar1.Maximum = 60
        Me.SmoothProgressBar1.Name = "SmoothProgressBar1"
        Me.SmoothProgressBar1.Orientation = SPB.SmoothProgressBar.Orient.Vertical
        Me.SmoothProgressBar1.Size = New System.Drawing.Size(17, 332)
        Me.SmoothProgressBar1.TabIndex = 5
        Me.SmoothProgressBar1.Value = 60
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DimGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.ButtonAND)
        Me.Panel1.Controls.Add(Me.ButtonHYPHEN)
        Me.Panel1.Controls.Add(Me.ButtonSTOP)
        Me.Panel1.Controls.Add(Me.ButtonCOMMA)
        Me.Panel1.Controls.Add(Me.ButtonM)
        Me.Panel1.Controls.Add(Me.ButtonN)
        Me.Panel1.Controls.Add(Me.ButtonB)
        Me.Panel1.Controls.Add(Me.ButtonV)
        Me.Panel1.Controls.Add(Me.ButtonC)
        Me.Panel1.Controls.Add(Me.ButtonX)
        Me.Panel1.Controls.Add(Me.ButtonZ)
        Me.Panel1.Controls.Add(Me.ButtonL)
        Me.Panel1.Controls.Add(Me.ButtonK)
        Me.Panel1.Controls.Add(Me.ButtonJ)
        Me.Panel1.Controls.Add(Me.ButtonH)
        Me.Panel1.Controls.Add(Me.ButtonG)
        Me.Panel1.Controls.Add(Me.ButtonF)
        Me.Panel1.Controls.Add(Me.ButtonD)
        Me.Panel1.Controls.Add(Me.ButtonS)
        Me.Panel1.Controls.Add(Me.ButtonA)
        Me.Panel1.Controls.Add(Me.Button0)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.ButtonP)
        Me.Panel1.Controls.Add(Me.ButtonO)
        Me.Panel1.Controls.Add(Me.ButtonI)
        Me.Panel1.Controls.Add(Me.ButtonU)
        Me.Panel1.Controls.Add(Me.ButtonY)
        Me.Panel1.Controls.Add(Me.ButtonT)
        Me.Panel1.Controls.Add(Me.ButtonR)
        Me.Panel1.Controls.Add(Me.ButtonE)
        Me.Panel1.Controls.Add(Me.ButtonW)
        Me.Panel1.Controls.Add(Me.ButtonQ)
        Me.Panel1.Location = New System.Drawing.Point(327, 229)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(274, 110)
        Me.Panel1.TabIndex = 6
        '
        'ButtonAND
        '
        Me.ButtonAND.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAND.Location = New System.Drawing.Point(237, 82)
        Me.ButtonAND.Name = "ButtonAND"
        Me.ButtonAND.Size = New System.Drawing.Size(22, 22)
        Me.ButtonAND.TabIndex = 81
        Me.ButtonAND.Text = "&"
        Me.ButtonAND.UseMnemonic = False
        Me.ButtonAND.UseVisualStyleBackColor = True
        '
        'ButtonHYPHEN
        '
        Me.ButtonHYPHEN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHYPHEN.Location = New System.Drawing.Point(244, 5)
        Me.ButtonHYPHEN.Name = "ButtonHYPHEN"
        Me.ButtonHYPHEN.Size = New System.Drawing.Size(22, 22)
        Me.ButtonHYPHEN.TabIndex = 80
        Me.ButtonHYPHEN.Text = "-"
        Me.ButtonHYPHEN.UseVisualStyleBackColor = True
        '
        'ButtonSTOP
        '
        Me.ButtonSTOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSTOP.Location = New System.Drawing.Point(213, 82)
        Me.ButtonSTOP.Name = "ButtonSTOP"
        Me.ButtonSTOP.Size = New System.Drawing.Size(22, 22)
        Me.ButtonSTOP.TabIndex = 79
        Me.ButtonSTOP.Text = "."
        Me.ButtonSTOP.UseVisualStyleBackColor = True
        '
        'ButtonCOMMA
        '
        Me.ButtonCOMMA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCOMMA.Location = New System.Drawing.Point(189, 82)
        Me.ButtonCOMMA.Name = "ButtonCOMMA"
        Me.ButtonCOMMA.Size = New System.Drawing.Size(22, 22)
        Me.ButtonCOMMA.TabIndex = 78
        Me.ButtonCOMMA.Text = ","
        Me.ButtonCOMMA.UseVisualStyleBackColor = True
        '
        'ButtonM
        '
        Me.ButtonM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonM.Location = New System.Drawing.Point(165, 82)
        Me.ButtonM.Name = "ButtonM"
        Me.ButtonM.Size = New System.Drawing.Size(22, 22)
        Me.ButtonM.TabIndex = 77
        Me.ButtonM.Text = "M"
        Me.ButtonM.UseVisualStyleBackColor = True
        '
        'ButtonN
        '
        Me.ButtonN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonN.Location = New System.Drawing.Point(141, 82)
        Me.ButtonN.Name = "ButtonN"
        Me.ButtonN.Size = New System.Drawing.Size(22, 22)
        Me.ButtonN.TabIndex = 76
        Me.ButtonN.Text = "N"
        Me.ButtonN.UseVisualStyleBackColor = True
        '
        'ButtonB
        '
        Me.ButtonB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonB.Location = New System.Drawing.Point(118, 82)
        Me.ButtonB.Name = "ButtonB"
        Me.ButtonB.Size = New System.Drawing.Size(22, 22)
        Me.ButtonB.TabIndex = 75
        Me.ButtonB.Text = "B"
        Me.ButtonB.UseVisualStyleBackColor = True
        '
        'ButtonV
        '
        Me.ButtonV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonV.Location = New System.Drawing.Point(94, 82)
        Me.ButtonV.Name = "ButtonV"
        Me.ButtonV.Size = New System.Drawing.Size(22, 22)
        Me.ButtonV.TabIndex = 74
        Me.ButtonV.Text = "V"
        Me.ButtonV.UseVisualStyleBackColor = True
        '
        'ButtonC
        '
        Me.ButtonC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonC.Location = New System.Drawing.Point(70, 82)
        Me.ButtonC.Name = "ButtonC"
        Me.ButtonC.Size = New System.Drawing.Size(22, 22)
        Me.ButtonC.TabIndex = 73
        Me.ButtonC.Text = "C"
        Me.ButtonC.UseVisualStyleBackColor = True
        '
        'ButtonX
        '
        Me.ButtonX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonX.Location = New System.Drawing.Point(46, 82)
        Me.ButtonX.Name = "ButtonX"
        Me.ButtonX.Size = New System.Drawing.Size(22, 22)
        Me.ButtonX.TabIndex = 72
        Me.ButtonX.Text = "X"
        Me.ButtonX.UseVisualStyleBackColor = True
        '
        'ButtonZ
        '
        Me.ButtonZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonZ.Location = New System.Drawing.Point(22, 82)
        Me.ButtonZ.Name = "ButtonZ"
        Me.ButtonZ.Size = New System.Drawing.Size(22, 22)
        Me.ButtonZ.TabIndex = 71
        Me.ButtonZ.Text = "Z"
        Me.ButtonZ.UseVisualStyleBackColor = True
        '
        'ButtonL
        '
        Me.ButtonL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL.Location = New System.Drawing.Point(206, 57)
        Me.ButtonL.Name = "ButtonL"
        Me.ButtonL.Size = New System.Drawing.Size(22, 22)
        Me.ButtonL.TabIndex = 70
        Me.ButtonL.Text = "L"
        Me.ButtonL.UseVisualStyleBackColor = True
        '
        'ButtonK
        '
        Me.ButtonK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonK.Location = New System.Drawing.Point(182, 57)
        Me.ButtonK.Name = "ButtonK"
        Me.ButtonK.Size = New System.Drawing.Size(22, 22)
        Me.ButtonK.TabIndex = 69
        Me.ButtonK.Text = "K"
        Me.ButtonK.UseVisualStyleBackColor = True
        '
        'ButtonJ
        '
        Me.ButtonJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonJ.Location = New System.Drawing.Point(158, 57)
        Me.ButtonJ.Name = "ButtonJ"
        Me.ButtonJ.Size = New System.Drawing.Size(22, 22)
        Me.ButtonJ.TabIndex = 68
        Me.ButtonJ.Text = "J"
        Me.ButtonJ.UseVisualStyleBackColor = True
        '
        'ButtonH
        '
        Me.ButtonH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonH.Location = New System.Drawing.Point(134, 57)
        Me.ButtonH.Name = "ButtonH"
        Me.ButtonH.Size = New System.Drawing.Size(22, 22)
        Me.ButtonH.TabIndex = 67
        Me.ButtonH.Text = "H"
        Me.ButtonH.UseVisualStyleBackColor = True
        '
        'ButtonG
        '
        Me.ButtonG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonG.Location = New System.Drawing.Point(111, 57)
        Me.ButtonG.Name = "ButtonG"
        Me.ButtonG.Size = New System.Drawing.Size(22, 22)
        Me.ButtonG.TabIndex = 66
        Me.ButtonG.Text = "G"
        Me.ButtonG.UseVisualStyleBackColor = True
        '
        'ButtonF
        '
        Me.ButtonF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonF.Location = New System.Drawing.Point(87, 57)
        Me.ButtonF.Name = "ButtonF"
        Me.ButtonF.Size = New System.Drawing.Size(22, 22)
        Me.ButtonF.TabIndex = 65
        Me.ButtonF.Text = "F"
        Me.ButtonF.UseVisualStyleBackColor = True
        '
        'ButtonD
        '
        Me.ButtonD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonD.Location = New System.Drawing.Point(63, 57)
        Me.ButtonD.Name = "ButtonD"
        Me.ButtonD.Size = New System.Drawing.Size(22, 22)
        Me.ButtonD.TabIndex = 64
        Me.ButtonD.Text = "D"
        Me.ButtonD.UseVisualStyleBackColor = True
        '
        'ButtonS
        '
        Me.ButtonS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS.Location = New System.Drawing.Point(39, 57)
        Me.ButtonS.Name = "ButtonS"
        Me.ButtonS.Size = New System.Drawing.Size(22, 22)
        Me.ButtonS.TabIndex = 63
        Me.ButtonS.Text = "S"
        Me.ButtonS.UseVisualStyleBackColor = True
        '
        'ButtonA
        '
        Me.ButtonA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonA.Location = New System.Drawing.Point(15, 57)
        Me.ButtonA.Name = "ButtonA"
        Me.ButtonA.Size = New System.Drawing.Size(22, 22)
        Me.ButtonA.TabIndex = 62
        Me.ButtonA.Text = "A"
        Me.ButtonA.UseVisualStyleBackColor = True
        '
        'Button0
        '
        Me.Button0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button0.Location = New System.Drawing.Point(220, 5)
        Me.Button0.Name = "Button0"
        Me.Button0.Size = New System.Drawing.Size(22, 22)
        Me.Button0.TabIndex = 61
        Me.Button0.Text = "0"
        Me.Button0.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(196, 5)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(22, 22)
        Me.Button9.TabIndex = 60
        Me.Button9.Text = "9"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(172, 5)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(22, 22)
        Me.Button8.TabIndex = 59
        Me.Button8.Text = "8"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(148, 5)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(22, 22)
        Me.Button7.TabIndex = 58
        Me.Button7.Text = "7"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(124, 5)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(22, 22)
        Me.Button6.TabIndex = 57
        Me.Button6.Text = "6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(101, 5)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(22, 22)
        Me.Button5.TabIndex = 56
        Me.Button5.Text = "5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(77, 5)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(22, 22)
        Me.Button4.TabIndex = 55
        Me.Button4.Text = "4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(53, 5)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(22, 22)
        Me.Button3.TabIndex = 54
        Me.Button3.Text = "3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(29, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(22, 22)
        Me.Button2.TabIndex = 53
        Me.Button2.Text = "2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(5, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(22, 22)
        Me.Button1.TabIndex = 52
        Me.Button1.Text = "1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ButtonP
        '
        Me.ButtonP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonP.Location = New System.Drawing.Point(225, 31)
        Me.ButtonP.Name = "ButtonP"
        Me.ButtonP.Size = New System.Drawing.Size(22, 22)
        Me.ButtonP.TabIndex = 51
        Me.ButtonP.Text = "P"
        Me.ButtonP.UseVisualStyleBackColor = True
        '
        'ButtonO
        '
        Me.ButtonO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonO.Location = New System.Drawing.Point(201, 31)
        Me.ButtonO.Name = "ButtonO"
        Me.ButtonO.Size = New System.Drawing.Size(22, 22)
        Me.ButtonO.TabIndex = 50
        Me.ButtonO.Text = "O"
        Me.ButtonO.UseVisualStyleBackColor = True
        '
        'ButtonI
        '
        Me.ButtonI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonI.Location = New System.Drawing.Point(177, 31)
        Me.ButtonI.Name = "ButtonI"
        Me.ButtonI.Size = New System.Drawing.Size(22, 22)
        Me.ButtonI.TabIndex = 49
        Me.ButtonI.Text = "I"
        Me.ButtonI.UseVisualStyleBackColor = True
        '
        'ButtonU
        '
        Me.ButtonU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonU.Location = New System.Drawing.Point(153, 31)
        Me.ButtonU.Name = "ButtonU"
        Me.ButtonU.Size = New System.Drawing.Size(22, 22)
        Me.ButtonU.TabIndex = 48
        Me.ButtonU.Text = "U"
        Me.ButtonU.UseVisualStyleBackColor = True
        '
        'ButtonY
        '
        Me.ButtonY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonY.Location = New System.Drawing.Point(129, 31)
        Me.ButtonY.Name = "ButtonY"
        Me.ButtonY.Size = New System.Drawing.Size(22, 22)
        Me.ButtonY.TabIndex = 47
        Me.ButtonY.Text = "Y"
        Me.ButtonY.UseVisualStyleBackColor = True
        '
        'ButtonT
        '
        Me.ButtonT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonT.Location = New System.Drawing.Point(106, 31)
        Me.ButtonT.Name = "ButtonT"
        Me.ButtonT.Size = New System.Drawing.Size(22, 22)
        Me.ButtonT.TabIndex = 46
        Me.ButtonT.Text = "T"
        Me.ButtonT.UseVisualStyleBackColor = True
        '
        'ButtonR
        '
        Me.ButtonR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonR.Location = New System.Drawing.Point(82, 31)
        Me.ButtonR.Name = "ButtonR"
        Me.ButtonR.Size = New System.Drawing.Size(22, 22)
        Me.ButtonR.TabIndex = 45
        Me.ButtonR.Text = "R"
        Me.ButtonR.UseVisualStyleBackColor = True
        '
        'ButtonE
        '
        Me.ButtonE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonE.Location = New System.Drawing.Point(58, 31)
        Me.ButtonE.Name = "ButtonE"
        Me.ButtonE.Size = New System.Drawing.Size(22, 22)
        Me.ButtonE.TabIndex = 44
        Me.ButtonE.Text = "E"
        Me.ButtonE.UseVisualStyleBackColor = True
        '
        'ButtonW
        '
        Me.ButtonW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonW.Location = New System.Drawing.Point(34, 31)
        Me.ButtonW.Name = "ButtonW"
        Me.ButtonW.Size = New System.Drawing.Size(22, 22)
        Me.ButtonW.TabIndex = 43
        Me.ButtonW.Text = "W"
        Me.ButtonW.UseVisualStyleBackColor = True
        '
        'ButtonQ
        '
        Me.ButtonQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonQ.Location = New System.Drawing.Point(10, 31)
        Me.ButtonQ.Name = "ButtonQ"
        Me.ButtonQ.Size = New System.Drawing.Size(22, 22)
        Me.ButtonQ.TabIndex = 42
        Me.ButtonQ.Text = "Q"
        Me.ButtonQ.UseVisualStyleBackColor = True
        '
        'bonus2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackgroundImage = My.Resources.Resources.skin
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(636, 347)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SmoothProgressBar1)
        Me.Controls.Add(Me.LabelWord)
        Me.Controls.Add(Me.LabelLettersUsed)
        Me.Controls.Add(Me.LabelClue)
        Me.Controls.Add(Me.PictureBox1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "bonus2"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bonus"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelClue As System.Windows.Forms.Label
    Friend WithEvents LabelLettersUsed As System.Windows.Forms.Label
    Friend WithEvents LabelWord As System.Windows.Forms.Label
    Friend WithEvents SmoothProgressBar1 As SPB.SmoothProgressBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonAND As System.Windows.Forms.Button
    Friend WithEvents ButtonHYPHEN As System.Windows.Forms.Button
    Friend WithEvents ButtonSTOP As System.Windows.Forms.Button
    Friend WithEvents ButtonCOMMA As System.Windows.Forms.Button
    Friend WithEvents ButtonM As System.Windows.Forms.Button
    Friend WithEvents ButtonN As System.Windows.Forms.Button
    Friend WithEvents ButtonB As System.Windows.Forms.Button
    Friend WithEvents ButtonV As System.Windows.Forms.Button
    Friend WithEvents ButtonC As System.Windows.Forms.Button
    Friend WithEvents ButtonX As System.Windows.Forms.Button
    Friend WithEvents ButtonZ As System.Windows.Forms.Button
    Friend WithEvents ButtonL As System.Windows.Forms.Button
    Friend WithEvents ButtonK As System.Windows.Forms.Button
    Friend WithEvents ButtonJ As System.Windows.Forms.Button
    Friend WithEvents ButtonH As System.Windows.Forms.Button
    Friend WithEvents ButtonG As System.Windows.Forms.Button
    Friend WithEvents ButtonF As System.Windows.Forms.Button
    Friend WithEvents ButtonD As System.Windows.Forms.Button
    Friend WithEvents ButtonS As System.Windows.Forms.Button
    Friend WithEvents ButtonA As System.Windows.Forms.Button
    Friend WithEvents Button0 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ButtonP As System.Windows.Forms.Button
    Friend WithEvents ButtonO As System.Windows.Forms.Button
    Friend WithEvents ButtonI As System.Windows.Forms.Button
    Friend WithEvents ButtonU As System.Windows.Forms.Button
    Friend WithEvents ButtonY As System.Windows.Forms.Button
    Friend WithEvents ButtonT As System.Windows.Forms.Button
    Friend WithEvents ButtonR As System.Windows.Forms.Button
    Friend WithEvents ButtonE As System.Windows.Forms.Button
    Friend WithEvents ButtonW As System.Windows.Forms.Button
    Friend WithEvents ButtonQ As System.Windows.Forms.Button
End Class

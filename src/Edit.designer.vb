Partial Class Edit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Edit))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim ExplainLabel As System.Windows.Forms.Label
        Dim TypeLabel As System.Windows.Forms.Label
        Dim AnswerLabel As System.Windows.Forms.Label
        Dim Q3Label As System.Windows.Forms.Label
        Dim Q2Label As System.Windows.Forms.Label
        Dim Q1Label As System.Windows.Forms.Label
        Dim QuestionLabel As System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.help_explain = New System.Windows.Forms.PictureBox
        Me.help_correct_answer_number = New System.Windows.Forms.PictureBox
        Me.help_answer3 = New System.Windows.Forms.PictureBox
        Me.help_answer2 = New System.Windows.Forms.PictureBox
        Me.help_answer1 = New System.Windows.Forms.PictureBox
        Me.help_question = New System.Windows.Forms.PictureBox
        Me.help_type = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.ExplainTextBox = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip6 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem
        Me.QuestionsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Blank_setDataSet = New Quiz.blank_setDataSet
        Me.TypeComboBox = New System.Windows.Forms.ComboBox
        Me.AnswerComboBox = New System.Windows.Forms.ComboBox
        Me.Q3TextBox = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.Q2TextBox = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.Q1TextBox = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.QuestionTextBox = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MoveTextToAnswer1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveTextToAnswer2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveTextToAnswer3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveTextToExplainToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.QuestionsBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripTextBox2 = New System.Windows.Forms.ToolStripTextBox
        Me.QuestionsDataGridView = New System.Windows.Forms.DataGridView
        Me.type = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.question = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.q1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.q2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.q3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.answer = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.explain = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clip = New System.Windows.Forms.DataGridViewImageColumn
        Me.seq = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewSetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenSetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseSetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteSetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.SetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ValidateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PublishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportQuestionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetPropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EMailSetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.ListBox4 = New System.Windows.Forms.ListBox
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToAnswer1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToAnswer2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToAnswer3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToExplinationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToFindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.status_compress = New System.Windows.Forms.Label
        Me.status_arrow3 = New System.Windows.Forms.Label
        Me.status_publish = New System.Windows.Forms.Label
        Me.status_validate = New System.Windows.Forms.Label
        Me.status_edit = New System.Windows.Forms.Label
        Me.status_arrow4 = New System.Windows.Forms.Label
        Me.status_arrow2 = New System.Windows.Forms.Label
        Me.status_arrow1 = New System.Windows.Forms.Label
        Me.status_open = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.QuestionsTableAdapter = New Quiz.blank_setDataSetTableAdapters.questionsTableAdapter
        Me.AuthortableBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AuthortableTableAdapter = New Quiz.blank_setDataSetTableAdapters.authortableTableAdapter
        ExplainLabel = New System.Windows.Forms.Label
        TypeLabel = New System.Windows.Forms.Label
        AnswerLabel = New System.Windows.Forms.Label
        Q3Label = New System.Windows.Forms.Label
        Q2Label = New System.Windows.Forms.Label
        Q1Label = New System.Windows.Forms.Label
        QuestionLabel = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.help_explain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.help_correct_answer_number, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.help_answer3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.help_answer2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.help_answer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.help_question, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.help_type, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip6.SuspendLayout()
        CType(Me.QuestionsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Blank_setDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip5.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.QuestionsBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.QuestionsBindingNavigator.SuspendLayout()
        CType(Me.QuestionsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.AuthortableBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ExplainLabel
        '
        ExplainLabel.AutoSize = True
        ExplainLabel.ForeColor = System.Drawing.Color.Black
        ExplainLabel.Location = New System.Drawing.Point(15, 202)
        ExplainLabel.Name = "ExplainLabel"
        ExplainLabel.Size = New System.Drawing.Size(41, 13)
        ExplainLabel.TabIndex = 52
        ExplainLabel.Text = "Explain"
        Me.ToolTip1.SetToolTip(ExplainLabel, "Optional Explanation text")
        '
        'TypeLabel
        '
        TypeLabel.AutoSize = True
        TypeLabel.ForeColor = System.Drawing.Color.Black
        TypeLabel.Location = New System.Drawing.Point(25, 19)
        TypeLabel.Name = "TypeLabel"
        TypeLabel.Size = New System.Drawing.Size(31, 13)
        TypeLabel.TabIndex = 51
        TypeLabel.Text = "Type"
        '
        'AnswerLabel
        '
        AnswerLabel.ForeColor = System.Drawing.Color.Black
        AnswerLabel.Location = New System.Drawing.Point(8, 166)
        AnswerLabel.Name = "AnswerLabel"
        AnswerLabel.Size = New System.Drawing.Size(49, 32)
        AnswerLabel.TabIndex = 50
        AnswerLabel.Text = "Correct Answer#"
        Me.ToolTip1.SetToolTip(AnswerLabel, "Select the matching correct answer number")
        '
        'Q3Label
        '
        Q3Label.AutoSize = True
        Q3Label.ForeColor = System.Drawing.Color.Black
        Q3Label.Location = New System.Drawing.Point(9, 146)
        Q3Label.Name = "Q3Label"
        Q3Label.Size = New System.Drawing.Size(48, 13)
        Q3Label.TabIndex = 49
        Q3Label.Text = "Answer3"
        '
        'Q2Label
        '
        Q2Label.AutoSize = True
        Q2Label.ForeColor = System.Drawing.Color.Black
        Q2Label.Location = New System.Drawing.Point(10, 119)
        Q2Label.Name = "Q2Label"
        Q2Label.Size = New System.Drawing.Size(48, 13)
        Q2Label.TabIndex = 48
        Q2Label.Text = "Answer2"
        '
        'Q1Label
        '
        Q1Label.AutoSize = True
        Q1Label.ForeColor = System.Drawing.Color.Black
        Q1Label.Location = New System.Drawing.Point(10, 92)
        Q1Label.Name = "Q1Label"
        Q1Label.Size = New System.Drawing.Size(48, 13)
        Q1Label.TabIndex = 47
        Q1Label.Text = "Answer1"
        Q1Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'QuestionLabel
        '
        QuestionLabel.AutoSize = True
        QuestionLabel.ForeColor = System.Drawing.Color.Black
        QuestionLabel.Location = New System.Drawing.Point(8, 48)
        QuestionLabel.Name = "QuestionLabel"
        QuestionLabel.Size = New System.Drawing.Size(49, 13)
        QuestionLabel.TabIndex = 46
        QuestionLabel.Text = "Question"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 240.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.QuestionsBindingNavigator, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.QuestionsDataGridView, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.MenuStrip1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 245.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1016, 566)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 120)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(776, 245)
        Me.Panel1.TabIndex = 18
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.help_explain)
        Me.GroupBox1.Controls.Add(Me.help_correct_answer_number)
        Me.GroupBox1.Controls.Add(Me.help_answer3)
        Me.GroupBox1.Controls.Add(Me.help_answer2)
        Me.GroupBox1.Controls.Add(Me.help_answer1)
        Me.GroupBox1.Controls.Add(Me.help_question)
        Me.GroupBox1.Controls.Add(Me.help_type)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(ExplainLabel)
        Me.GroupBox1.Controls.Add(Me.ExplainTextBox)
        Me.GroupBox1.Controls.Add(TypeLabel)
        Me.GroupBox1.Controls.Add(Me.TypeComboBox)
        Me.GroupBox1.Controls.Add(AnswerLabel)
        Me.GroupBox1.Controls.Add(Me.AnswerComboBox)
        Me.GroupBox1.Controls.Add(Q3Label)
        Me.GroupBox1.Controls.Add(Me.Q3TextBox)
        Me.GroupBox1.Controls.Add(Q2Label)
        Me.GroupBox1.Controls.Add(Me.Q2TextBox)
        Me.GroupBox1.Controls.Add(Q1Label)
        Me.GroupBox1.Controls.Add(Me.Q1TextBox)
        Me.GroupBox1.Controls.Add(QuestionLabel)
        Me.GroupBox1.Controls.Add(Me.QuestionTextBox)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(776, 245)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Question Editor"
        '
        'help_explain
        '
        Me.help_explain.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.help_explain.BackgroundImage = My.Resources.Resources.help
        Me.help_explain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.help_explain.Location = New System.Drawing.Point(746, 198)
        Me.help_explain.Name = "help_explain"
        Me.help_explain.Size = New System.Drawing.Size(23, 23)
        Me.help_explain.TabIndex = 72
        Me.help_explain.TabStop = False
        '
        'help_correct_answer_number
        '
        Me.help_correct_answer_number.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.help_correct_answer_number.BackgroundImage = My.Resources.Resources.help
        Me.help_correct_answer_number.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.help_correct_answer_number.Location = New System.Drawing.Point(118, 170)
        Me.help_correct_answer_number.Name = "help_correct_answer_number"
        Me.help_correct_answer_number.Size = New System.Drawing.Size(23, 23)
        Me.help_correct_answer_number.TabIndex = 71
        Me.help_correct_answer_number.TabStop = False
        '
        'help_answer3
        '
        Me.help_answer3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.help_answer3.BackgroundImage = My.Resources.Resources.help
        Me.help_answer3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.help_answer3.Location = New System.Drawing.Point(746, 141)
        Me.help_answer3.Name = "help_answer3"
        Me.help_answer3.Size = New System.Drawing.Size(23, 23)
        Me.help_answer3.TabIndex = 70
        Me.help_answer3.TabStop = False
        '
        'help_answer2
        '
        Me.help_answer2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.help_answer2.BackgroundImage = My.Resources.Resources.help
        Me.help_answer2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.help_answer2.Location = New System.Drawing.Point(746, 116)
        Me.help_answer2.Name = "help_answer2"
        Me.help_answer2.Size = New System.Drawing.Size(23, 23)
        Me.help_answer2.TabIndex = 69
        Me.help_answer2.TabStop = False
        '
        'help_answer1
        '
        Me.help_answer1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.help_answer1.BackgroundImage = My.Resources.Resources.help
        Me.help_answer1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.help_answer1.Location = New System.Drawing.Point(746, 89)
        Me.help_answer1.Name = "help_answer1"
        Me.help_answer1.Size = New System.Drawing.Size(23, 23)
        Me.help_answer1.TabIndex = 68
        Me.help_answer1.TabStop = False
        '
        'help_question
        '
        Me.help_question.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.help_question.BackgroundImage = My.Resources.Resources.help
        Me.help_question.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.help_question.Location = New System.Drawing.Point(746, 45)
        Me.help_question.Name = "help_question"
        Me.help_question.Size = New System.Drawing.Size(23, 23)
        Me.help_question.TabIndex = 67
        Me.help_question.TabStop = False
        '
        'help_type
        '
        Me.help_type.BackgroundImage = My.Resources.Resources.help
        Me.help_type.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.help_type.Location = New System.Drawing.Point(160, 16)
        Me.help_type.Name = "help_type"
        Me.help_type.Size = New System.Drawing.Size(23, 23)
        Me.help_type.TabIndex = 66
        Me.help_type.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(342, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(274, 23)
        Me.Label1.TabIndex = 64
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button5
        '
        Me.Button5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(696, 14)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(74, 23)
        Me.Button5.TabIndex = 63
        Me.Button5.Text = "Aa All"
        Me.ToolTip1.SetToolTip(Me.Button5, "Correct upper/lower case for All questions")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(618, 14)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(74, 23)
        Me.Button4.TabIndex = 62
        Me.Button4.Text = "Aa Selected"
        Me.ToolTip1.SetToolTip(Me.Button4, "Correct upper/lower case for selected questions")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(267, 16)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(70, 23)
        Me.Button3.TabIndex = 61
        Me.Button3.Text = "Add Picture"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(193, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 23)
        Me.Button1.TabIndex = 60
        Me.Button1.Text = "Add Sound"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ExplainTextBox
        '
        Me.ExplainTextBox.AllowDrop = True
        Me.ExplainTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExplainTextBox.BackColor = System.Drawing.Color.White
        Me.ExplainTextBox.ContextMenuStrip = Me.ContextMenuStrip6
        Me.ExplainTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.QuestionsBindingSource, "explain", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ExplainTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExplainTextBox.ForeColor = System.Drawing.Color.Black
        Me.ExplainTextBox.Location = New System.Drawing.Point(59, 198)
        Me.ExplainTextBox.MaxLength = 142
        Me.ExplainTextBox.Multiline = True
        Me.ExplainTextBox.Name = "ExplainTextBox"
        Me.ExplainTextBox.Size = New System.Drawing.Size(686, 40)
        Me.ExplainTextBox.TabIndex = 59
        '
        'ContextMenuStrip6
        '
        Me.ContextMenuStrip6.BackColor = System.Drawing.Color.White
        Me.ContextMenuStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem13, Me.ToolStripMenuItem14, Me.ToolStripMenuItem15, Me.ToolStripMenuItem16})
        Me.ContextMenuStrip6.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip6.ShowImageMargin = False
        Me.ContextMenuStrip6.Size = New System.Drawing.Size(170, 92)
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem13.Text = "Move Text to Question"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem14.Text = "Move Text to Answer1"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem15.Text = "Move Text to Answer2"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem16.Text = "Move Text to Answer3"
        '
        'QuestionsBindingSource
        '
        Me.QuestionsBindingSource.DataMember = "questions"
        Me.QuestionsBindingSource.DataSource = Me.Blank_setDataSet
        '
        'Blank_setDataSet
        '
        Me.Blank_setDataSet.DataSetName = "blank_setDataSet"
        Me.Blank_setDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TypeComboBox
        '
        Me.TypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.TypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeComboBox.BackColor = System.Drawing.Color.White
        Me.TypeComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.QuestionsBindingSource, "type", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TypeComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TypeComboBox.ForeColor = System.Drawing.Color.Black
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Items.AddRange(New Object() {"Question", "Sound", "Picture", "Conundrum", "Spell"})
        Me.TypeComboBox.Location = New System.Drawing.Point(59, 16)
        Me.TypeComboBox.Name = "TypeComboBox"
        Me.TypeComboBox.Size = New System.Drawing.Size(100, 23)
        Me.TypeComboBox.TabIndex = 53
        '
        'AnswerComboBox
        '
        Me.AnswerComboBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AnswerComboBox.BackColor = System.Drawing.Color.White
        Me.AnswerComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.QuestionsBindingSource, "answer", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.AnswerComboBox.DropDownWidth = 30
        Me.AnswerComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnswerComboBox.ForeColor = System.Drawing.Color.Black
        Me.AnswerComboBox.FormattingEnabled = True
        Me.AnswerComboBox.Items.AddRange(New Object() {"1", "2", "3"})
        Me.AnswerComboBox.Location = New System.Drawing.Point(59, 170)
        Me.AnswerComboBox.MaxDropDownItems = 3
        Me.AnswerComboBox.MaxLength = 1
        Me.AnswerComboBox.Name = "AnswerComboBox"
        Me.AnswerComboBox.Size = New System.Drawing.Size(58, 23)
        Me.AnswerComboBox.TabIndex = 58
        '
        'Q3TextBox
        '
        Me.Q3TextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Q3TextBox.BackColor = System.Drawing.Color.White
        Me.Q3TextBox.ContextMenuStrip = Me.ContextMenuStrip5
        Me.Q3TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.QuestionsBindingSource, "q3", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Q3TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Q3TextBox.ForeColor = System.Drawing.Color.Black
        Me.Q3TextBox.Location = New System.Drawing.Point(59, 143)
        Me.Q3TextBox.MaxLength = 112
        Me.Q3TextBox.Name = "Q3TextBox"
        Me.Q3TextBox.Size = New System.Drawing.Size(686, 22)
        Me.Q3TextBox.TabIndex = 57
        '
        'ContextMenuStrip5
        '
        Me.ContextMenuStrip5.BackColor = System.Drawing.Color.White
        Me.ContextMenuStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12})
        Me.ContextMenuStrip5.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip5.ShowImageMargin = False
        Me.ContextMenuStrip5.Size = New System.Drawing.Size(170, 92)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem9.Text = "Move Text to Question"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem10.Text = "Move Text to Answer1"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem11.Text = "Move Text to Answer2"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem12.Text = "Move Text to Explain"
        '
        'Q2TextBox
        '
        Me.Q2TextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Q2TextBox.BackColor = System.Drawing.Color.White
        Me.Q2TextBox.ContextMenuStrip = Me.ContextMenuStrip4
        Me.Q2TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.QuestionsBindingSource, "q2", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Q2TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Q2TextBox.ForeColor = System.Drawing.Color.Black
        Me.Q2TextBox.Location = New System.Drawing.Point(59, 116)
        Me.Q2TextBox.MaxLength = 112
        Me.Q2TextBox.Name = "Q2TextBox"
        Me.Q2TextBox.Size = New System.Drawing.Size(686, 22)
        Me.Q2TextBox.TabIndex = 56
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.BackColor = System.Drawing.Color.White
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip4.ShowImageMargin = False
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(170, 92)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem5.Text = "Move Text to Question"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem6.Text = "Move Text to Answer1"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem7.Text = "Move Text to Answer3"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem8.Text = "Move Text to Explain"
        '
        'Q1TextBox
        '
        Me.Q1TextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Q1TextBox.BackColor = System.Drawing.Color.White
        Me.Q1TextBox.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Q1TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.QuestionsBindingSource, "q1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Q1TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Q1TextBox.ForeColor = System.Drawing.Color.Black
        Me.Q1TextBox.Location = New System.Drawing.Point(59, 89)
        Me.Q1TextBox.MaxLength = 112
        Me.Q1TextBox.Name = "Q1TextBox"
        Me.Q1TextBox.Size = New System.Drawing.Size(686, 22)
        Me.Q1TextBox.TabIndex = 55
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.BackColor = System.Drawing.Color.White
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.ShowImageMargin = False
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(170, 92)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem1.Text = "Move Text to Question"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem2.Text = "Move Text to Answer2"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem3.Text = "Move Text to Answer3"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(169, 22)
        Me.ToolStripMenuItem4.Text = "Move Text to Explain"
        '
        'QuestionTextBox
        '
        Me.QuestionTextBox.AllowDrop = True
        Me.QuestionTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QuestionTextBox.BackColor = System.Drawing.Color.White
        Me.QuestionTextBox.ContextMenuStrip = Me.ContextMenuStrip2
        Me.QuestionTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.QuestionsBindingSource, "question", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.QuestionTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuestionTextBox.ForeColor = System.Drawing.Color.Black
        Me.QuestionTextBox.Location = New System.Drawing.Point(59, 44)
        Me.QuestionTextBox.MaxLength = 142
        Me.QuestionTextBox.Multiline = True
        Me.QuestionTextBox.Name = "QuestionTextBox"
        Me.QuestionTextBox.Size = New System.Drawing.Size(686, 40)
        Me.QuestionTextBox.TabIndex = 54
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.BackColor = System.Drawing.Color.White
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MoveTextToAnswer1ToolStripMenuItem, Me.MoveTextToAnswer2ToolStripMenuItem, Me.MoveTextToAnswer3ToolStripMenuItem, Me.MoveTextToExplainToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.ShowImageMargin = False
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(167, 92)
        '
        'MoveTextToAnswer1ToolStripMenuItem
        '
        Me.MoveTextToAnswer1ToolStripMenuItem.Name = "MoveTextToAnswer1ToolStripMenuItem"
        Me.MoveTextToAnswer1ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.MoveTextToAnswer1ToolStripMenuItem.Text = "Move Text to Answer1"
        '
        'MoveTextToAnswer2ToolStripMenuItem
        '
        Me.MoveTextToAnswer2ToolStripMenuItem.Name = "MoveTextToAnswer2ToolStripMenuItem"
        Me.MoveTextToAnswer2ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.MoveTextToAnswer2ToolStripMenuItem.Text = "Move Text to Answer2"
        '
        'MoveTextToAnswer3ToolStripMenuItem
        '
        Me.MoveTextToAnswer3ToolStripMenuItem.Name = "MoveTextToAnswer3ToolStripMenuItem"
        Me.MoveTextToAnswer3ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.MoveTextToAnswer3ToolStripMenuItem.Text = "Move Text to Answer3"
        '
        'MoveTextToExplainToolStripMenuItem
        '
        Me.MoveTextToExplainToolStripMenuItem.Name = "MoveTextToExplainToolStripMenuItem"
        Me.MoveTextToExplainToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.MoveTextToExplainToolStripMenuItem.Text = "Move Text to Explain"
        '
        'QuestionsBindingNavigator
        '
        Me.QuestionsBindingNavigator.AddNewItem = Nothing
        Me.QuestionsBindingNavigator.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QuestionsBindingNavigator.BindingSource = Me.QuestionsBindingSource
        Me.QuestionsBindingNavigator.CountItem = Me.BindingNavigatorCountItem
        Me.QuestionsBindingNavigator.DeleteItem = Nothing
        Me.QuestionsBindingNavigator.Dock = System.Windows.Forms.DockStyle.None
        Me.QuestionsBindingNavigator.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.QuestionsBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem, Me.ToolStripButton2, Me.ToolStripTextBox2})
        Me.QuestionsBindingNavigator.Location = New System.Drawing.Point(0, 365)
        Me.QuestionsBindingNavigator.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.QuestionsBindingNavigator.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.QuestionsBindingNavigator.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.QuestionsBindingNavigator.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.QuestionsBindingNavigator.Name = "QuestionsBindingNavigator"
        Me.QuestionsBindingNavigator.PositionItem = Me.BindingNavigatorPositionItem
        Me.QuestionsBindingNavigator.Size = New System.Drawing.Size(776, 25)
        Me.QuestionsBindingNavigator.TabIndex = 17
        Me.QuestionsBindingNavigator.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.ForeColor = System.Drawing.Color.Black
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "Move first"
        Me.BindingNavigatorMoveFirstItem.ToolTipText = "First Question"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "Move previous"
        Me.BindingNavigatorMovePreviousItem.ToolTipText = "Previous Question"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.BackColor = System.Drawing.Color.White
        Me.BindingNavigatorPositionItem.ForeColor = System.Drawing.Color.Black
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 21)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Current position"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "Move next"
        Me.BindingNavigatorMoveNextItem.ToolTipText = "Next Question"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "Move last"
        Me.BindingNavigatorMoveLastItem.ToolTipText = "Last Question"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorAddNewItem.Text = "Add new"
        Me.BindingNavigatorAddNewItem.ToolTipText = "Add new Question"
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorDeleteItem.Text = "Delete"
        Me.BindingNavigatorDeleteItem.ToolTipText = "Delete Question"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.AutoToolTip = False
        Me.ToolStripButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripButton2.Size = New System.Drawing.Size(21, 21)
        Me.ToolStripButton2.Text = "R"
        Me.ToolStripButton2.ToolTipText = "Reset find text filter"
        '
        'ToolStripTextBox2
        '
        Me.ToolStripTextBox2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripTextBox2.BackColor = System.Drawing.Color.White
        Me.ToolStripTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolStripTextBox2.ForeColor = System.Drawing.Color.Black
        Me.ToolStripTextBox2.Margin = New System.Windows.Forms.Padding(10, 0, 2, 0)
        Me.ToolStripTextBox2.Name = "ToolStripTextBox2"
        Me.ToolStripTextBox2.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripTextBox2.Size = New System.Drawing.Size(100, 25)
        Me.ToolStripTextBox2.ToolTipText = "Find text in sets"
        '
        'QuestionsDataGridView
        '
        Me.QuestionsDataGridView.AllowDrop = True
        Me.QuestionsDataGridView.AllowUserToAddRows = False
        Me.QuestionsDataGridView.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        Me.QuestionsDataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.QuestionsDataGridView.AutoGenerateColumns = False
        Me.QuestionsDataGridView.BackgroundColor = System.Drawing.Color.White
        Me.QuestionsDataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.QuestionsDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.QuestionsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.QuestionsDataGridView.ColumnHeadersVisible = False
        Me.QuestionsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.type, Me.question, Me.q1, Me.q2, Me.q3, Me.answer, Me.explain, Me.clip, Me.seq})
        Me.QuestionsDataGridView.DataSource = Me.QuestionsBindingSource
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.SkyBlue
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.QuestionsDataGridView.DefaultCellStyle = DataGridViewCellStyle12
        Me.QuestionsDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuestionsDataGridView.EnableHeadersVisualStyles = False
        Me.QuestionsDataGridView.GridColor = System.Drawing.Color.Black
        Me.QuestionsDataGridView.Location = New System.Drawing.Point(0, 390)
        Me.QuestionsDataGridView.Margin = New System.Windows.Forms.Padding(0)
        Me.QuestionsDataGridView.Name = "QuestionsDataGridView"
        Me.QuestionsDataGridView.ReadOnly = True
        Me.QuestionsDataGridView.RowHeadersVisible = False
        Me.QuestionsDataGridView.RowHeadersWidth = 25
        Me.QuestionsDataGridView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.QuestionsDataGridView.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuestionsDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.QuestionsDataGridView.Size = New System.Drawing.Size(776, 176)
        Me.QuestionsDataGridView.TabIndex = 9
        '
        'type
        '
        Me.type.DataPropertyName = "type"
        Me.type.HeaderText = "type"
        Me.type.Name = "type"
        Me.type.ReadOnly = True
        Me.type.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'question
        '
        Me.question.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.question.DataPropertyName = "question"
        Me.question.HeaderText = "question"
        Me.question.MinimumWidth = 220
        Me.question.Name = "question"
        Me.question.ReadOnly = True
        Me.question.Width = 220
        '
        'q1
        '
        Me.q1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.q1.DataPropertyName = "q1"
        Me.q1.HeaderText = "q1"
        Me.q1.MinimumWidth = 100
        Me.q1.Name = "q1"
        Me.q1.ReadOnly = True
        '
        'q2
        '
        Me.q2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.q2.DataPropertyName = "q2"
        Me.q2.HeaderText = "q2"
        Me.q2.MinimumWidth = 100
        Me.q2.Name = "q2"
        Me.q2.ReadOnly = True
        '
        'q3
        '
        Me.q3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.q3.DataPropertyName = "q3"
        Me.q3.HeaderText = "q3"
        Me.q3.MinimumWidth = 100
        Me.q3.Name = "q3"
        Me.q3.ReadOnly = True
        '
        'answer
        '
        Me.answer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.answer.DataPropertyName = "answer"
        Me.answer.HeaderText = "answer"
        Me.answer.Name = "answer"
        Me.answer.ReadOnly = True
        Me.answer.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.answer.Width = 5
        '
        'explain
        '
        Me.explain.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.explain.DataPropertyName = "explain"
        Me.explain.FillWeight = 20.0!
        Me.explain.HeaderText = "explain"
        Me.explain.Name = "explain"
        Me.explain.ReadOnly = True
        Me.explain.Width = 5
        '
        'clip
        '
        Me.clip.DataPropertyName = "clip"
        Me.clip.HeaderText = "clip"
        Me.clip.Name = "clip"
        Me.clip.ReadOnly = True
        Me.clip.Visible = False
        '
        'seq
        '
        Me.seq.DataPropertyName = "seq"
        Me.seq.HeaderText = "seq"
        Me.seq.Name = "seq"
        Me.seq.ReadOnly = True
        '
        'MenuStrip1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.MenuStrip1, 2)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolStripButton1, Me.SetsToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1016, 25)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewSetToolStripMenuItem, Me.OpenSetToolStripMenuItem, Me.CloseSetToolStripMenuItem, Me.DeleteSetToolStripMenuItem})
        Me.FileToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 21)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewSetToolStripMenuItem
        '
        Me.NewSetToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.NewSetToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.NewSetToolStripMenuItem.Name = "NewSetToolStripMenuItem"
        Me.NewSetToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.NewSetToolStripMenuItem.Text = "New Set"
        '
        'OpenSetToolStripMenuItem
        '
        Me.OpenSetToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.OpenSetToolStripMenuItem.Name = "OpenSetToolStripMenuItem"
        Me.OpenSetToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.OpenSetToolStripMenuItem.Text = "Open Set"
        '
        'CloseSetToolStripMenuItem
        '
        Me.CloseSetToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.CloseSetToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.CloseSetToolStripMenuItem.Name = "CloseSetToolStripMenuItem"
        Me.CloseSetToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.CloseSetToolStripMenuItem.Text = "Close Set"
        '
        'DeleteSetToolStripMenuItem
        '
        Me.DeleteSetToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.DeleteSetToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.DeleteSetToolStripMenuItem.Name = "DeleteSetToolStripMenuItem"
        Me.DeleteSetToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.DeleteSetToolStripMenuItem.Text = "Delete Set"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton1.AutoToolTip = False
        Me.ToolStripButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(0, 1, 4, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripButton1.Size = New System.Drawing.Size(80, 18)
        Me.ToolStripButton1.Text = "Answer Ideas"
        Me.ToolStripButton1.ToolTipText = "Display all current answers"
        '
        'SetsToolStripMenuItem
        '
        Me.SetsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ValidateToolStripMenuItem, Me.CompressToolStripMenuItem, Me.PublishToolStripMenuItem})
        Me.SetsToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.SetsToolStripMenuItem.Name = "SetsToolStripMenuItem"
        Me.SetsToolStripMenuItem.Size = New System.Drawing.Size(59, 21)
        Me.SetsToolStripMenuItem.Text = "Process"
        '
        'ValidateToolStripMenuItem
        '
        Me.ValidateToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.ValidateToolStripMenuItem.Name = "ValidateToolStripMenuItem"
        Me.ValidateToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.ValidateToolStripMenuItem.Text = "Validate Set"
        '
        'CompressToolStripMenuItem
        '
        Me.CompressToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.CompressToolStripMenuItem.Name = "CompressToolStripMenuItem"
        Me.CompressToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.CompressToolStripMenuItem.Text = "Compact Set"
        '
        'PublishToolStripMenuItem
        '
        Me.PublishToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.PublishToolStripMenuItem.Name = "PublishToolStripMenuItem"
        Me.PublishToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.PublishToolStripMenuItem.Text = "Publish Set"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportQuestionsToolStripMenuItem, Me.SetPropertiesToolStripMenuItem, Me.EMailSetToolStripMenuItem})
        Me.ToolsToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 21)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'ImportQuestionsToolStripMenuItem
        '
        Me.ImportQuestionsToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.ImportQuestionsToolStripMenuItem.Name = "ImportQuestionsToolStripMenuItem"
        Me.ImportQuestionsToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ImportQuestionsToolStripMenuItem.Text = "Import Questions"
        '
        'SetPropertiesToolStripMenuItem
        '
        Me.SetPropertiesToolStripMenuItem.Name = "SetPropertiesToolStripMenuItem"
        Me.SetPropertiesToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.SetPropertiesToolStripMenuItem.Text = "Set Properties"
        '
        'EMailSetToolStripMenuItem
        '
        Me.EMailSetToolStripMenuItem.Name = "EMailSetToolStripMenuItem"
        Me.EMailSetToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.EMailSetToolStripMenuItem.Text = "eMail Completed Set"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.HelpToolStripMenuItem1})
        Me.HelpToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 21)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.ForeColor = System.Drawing.Color.Black
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(107, 22)
        Me.HelpToolStripMenuItem1.Text = "Help"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(776, 25)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel2, 5)
        Me.Panel2.Size = New System.Drawing.Size(240, 541)
        Me.Panel2.TabIndex = 12
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 182.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(240, 541)
        Me.TableLayoutPanel2.TabIndex = 12
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.Controls.Add(Me.ListBox4)
        Me.Panel4.Controls.Add(Me.ListBox2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 182)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(240, 359)
        Me.Panel4.TabIndex = 2
        '
        'ListBox4
        '
        Me.ListBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ListBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox4.ForeColor = System.Drawing.Color.Black
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.Location = New System.Drawing.Point(0, 0)
        Me.ListBox4.Margin = New System.Windows.Forms.Padding(0)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(240, 353)
        Me.ListBox4.TabIndex = 11
        Me.ListBox4.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListBox2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox2.ForeColor = System.Drawing.Color.Black
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(0, 0)
        Me.ListBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(240, 355)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 8
        Me.ListBox2.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.BackColor = System.Drawing.Color.White
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToAnswer1ToolStripMenuItem, Me.CopyToAnswer2ToolStripMenuItem, Me.CopyToAnswer3ToolStripMenuItem, Me.CopyToExplinationToolStripMenuItem, Me.CopyToolStripMenuItem, Me.CopyToFindToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(156, 136)
        '
        'CopyToAnswer1ToolStripMenuItem
        '
        Me.CopyToAnswer1ToolStripMenuItem.Name = "CopyToAnswer1ToolStripMenuItem"
        Me.CopyToAnswer1ToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.CopyToAnswer1ToolStripMenuItem.Text = "Copy to Answer1"
        '
        'CopyToAnswer2ToolStripMenuItem
        '
        Me.CopyToAnswer2ToolStripMenuItem.Name = "CopyToAnswer2ToolStripMenuItem"
        Me.CopyToAnswer2ToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.CopyToAnswer2ToolStripMenuItem.Text = "Copy to Answer2"
        '
        'CopyToAnswer3ToolStripMenuItem
        '
        Me.CopyToAnswer3ToolStripMenuItem.Name = "CopyToAnswer3ToolStripMenuItem"
        Me.CopyToAnswer3ToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.CopyToAnswer3ToolStripMenuItem.Text = "Copy to Answer3"
        '
        'CopyToExplinationToolStripMenuItem
        '
        Me.CopyToExplinationToolStripMenuItem.Name = "CopyToExplinationToolStripMenuItem"
        Me.CopyToExplinationToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.CopyToExplinationToolStripMenuItem.Text = "Copy to Explanation"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.CopyToolStripMenuItem.Text = "Copy to Clipboard"
        '
        'CopyToFindToolStripMenuItem
        '
        Me.CopyToFindToolStripMenuItem.Name = "CopyToFindToolStripMenuItem"
        Me.CopyToFindToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.CopyToFindToolStripMenuItem.Text = "Copy to Find"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(240, 182)
        Me.Panel3.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(60, 75)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(128, 23)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Play"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Location = New System.Drawing.Point(1, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(238, 182)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.AllowDrop = True
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Controls.Add(Me.status_compress)
        Me.Panel6.Controls.Add(Me.status_arrow3)
        Me.Panel6.Controls.Add(Me.status_publish)
        Me.Panel6.Controls.Add(Me.status_validate)
        Me.Panel6.Controls.Add(Me.status_edit)
        Me.Panel6.Controls.Add(Me.status_arrow4)
        Me.Panel6.Controls.Add(Me.status_arrow2)
        Me.Panel6.Controls.Add(Me.status_arrow1)
        Me.Panel6.Controls.Add(Me.status_open)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 25)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(776, 60)
        Me.Panel6.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(597, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Publish"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(488, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Compact"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(381, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Validate"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(286, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Edit"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(170, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Opened"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'status_compress
        '
        Me.status_compress.Enabled = False
        Me.status_compress.Image = My.Resources.Resources.compress
        Me.status_compress.Location = New System.Drawing.Point(493, 2)
        Me.status_compress.Margin = New System.Windows.Forms.Padding(0)
        Me.status_compress.Name = "status_compress"
        Me.status_compress.Size = New System.Drawing.Size(35, 35)
        Me.status_compress.TabIndex = 15
        '
        'status_arrow3
        '
        Me.status_arrow3.Enabled = False
        Me.status_arrow3.Image = My.Resources.Resources.RightArrow
        Me.status_arrow3.Location = New System.Drawing.Point(440, 8)
        Me.status_arrow3.Margin = New System.Windows.Forms.Padding(0)
        Me.status_arrow3.Name = "status_arrow3"
        Me.status_arrow3.Size = New System.Drawing.Size(35, 35)
        Me.status_arrow3.TabIndex = 14
        '
        'status_publish
        '
        Me.status_publish.Enabled = False
        Me.status_publish.Image = My.Resources.Resources.publish
        Me.status_publish.Location = New System.Drawing.Point(599, 2)
        Me.status_publish.Margin = New System.Windows.Forms.Padding(0)
        Me.status_publish.Name = "status_publish"
        Me.status_publish.Size = New System.Drawing.Size(35, 35)
        Me.status_publish.TabIndex = 13
        '
        'status_validate
        '
        Me.status_validate.Enabled = False
        Me.status_validate.Image = My.Resources.Resources.validate
        Me.status_validate.Location = New System.Drawing.Point(387, 2)
        Me.status_validate.Margin = New System.Windows.Forms.Padding(0)
        Me.status_validate.Name = "status_validate"
        Me.status_validate.Size = New System.Drawing.Size(35, 35)
        Me.status_validate.TabIndex = 12
        '
        'status_edit
        '
        Me.status_edit.Enabled = False
        Me.status_edit.Image = My.Resources.Resources.edit_questions
        Me.status_edit.Location = New System.Drawing.Point(281, 2)
        Me.status_edit.Margin = New System.Windows.Forms.Padding(0)
        Me.status_edit.Name = "status_edit"
        Me.status_edit.Size = New System.Drawing.Size(35, 35)
        Me.status_edit.TabIndex = 11
        '
        'status_arrow4
        '
        Me.status_arrow4.Enabled = False
        Me.status_arrow4.Image = My.Resources.Resources.RightArrow
        Me.status_arrow4.Location = New System.Drawing.Point(546, 8)
        Me.status_arrow4.Margin = New System.Windows.Forms.Padding(0)
        Me.status_arrow4.Name = "status_arrow4"
        Me.status_arrow4.Size = New System.Drawing.Size(35, 35)
        Me.status_arrow4.TabIndex = 10
        '
        'status_arrow2
        '
        Me.status_arrow2.Enabled = False
        Me.status_arrow2.Image = My.Resources.Resources.RightArrow
        Me.status_arrow2.Location = New System.Drawing.Point(334, 8)
        Me.status_arrow2.Margin = New System.Windows.Forms.Padding(0)
        Me.status_arrow2.Name = "status_arrow2"
        Me.status_arrow2.Size = New System.Drawing.Size(35, 35)
        Me.status_arrow2.TabIndex = 9
        '
        'status_arrow1
        '
        Me.status_arrow1.Enabled = False
        Me.status_arrow1.Image = My.Resources.Resources.RightArrow
        Me.status_arrow1.Location = New System.Drawing.Point(228, 8)
        Me.status_arrow1.Margin = New System.Windows.Forms.Padding(0)
        Me.status_arrow1.Name = "status_arrow1"
        Me.status_arrow1.Size = New System.Drawing.Size(35, 35)
        Me.status_arrow1.TabIndex = 8
        '
        'status_open
        '
        Me.status_open.Enabled = False
        Me.status_open.Image = My.Resources.Resources.open
        Me.status_open.Location = New System.Drawing.Point(175, 2)
        Me.status_open.Margin = New System.Windows.Forms.Padding(0)
        Me.status_open.Name = "status_open"
        Me.status_open.Size = New System.Drawing.Size(35, 35)
        Me.status_open.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AllowDrop = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(0, 85)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Size = New System.Drawing.Size(776, 35)
        Me.Label2.TabIndex = 0
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.UseMnemonic = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 20000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'QuestionsTableAdapter
        '
        Me.QuestionsTableAdapter.ClearBeforeFill = True
        '
        'AuthortableBindingSource
        '
        Me.AuthortableBindingSource.DataMember = "authortable"
        Me.AuthortableBindingSource.DataSource = Me.Blank_setDataSet
        '
        'AuthortableTableAdapter
        '
        Me.AuthortableTableAdapter.ClearBeforeFill = True
        '
        'Edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 566)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Edit"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mega Quiz Editor"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.help_explain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.help_correct_answer_number, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.help_answer3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.help_answer2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.help_answer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.help_question, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.help_type, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip6.ResumeLayout(False)
        CType(Me.QuestionsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Blank_setDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip5.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.QuestionsBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.QuestionsBindingNavigator.ResumeLayout(False)
        Me.QuestionsBindingNavigator.PerformLayout()
        CType(Me.QuestionsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.AuthortableBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TextMacros = New System.Windows.Forms.TabPage
        Me.fraTextMacros_Help = New System.Windows.Forms.GroupBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.cboContext_TextMacros = New System.Windows.Forms.ComboBox
        Me.fraHelp_TextMacros = New System.Windows.Forms.GroupBox
        Me.rtfHelp_TextMacros = New System.Windows.Forms.RichTextBox
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.txtInsertThisText = New System.Windows.Forms.TextBox
        Me.lblInsertThisText = New System.Windows.Forms.Label
        Me.txtWhenISay = New System.Windows.Forms.TextBox
        Me.lblWhenISay = New System.Windows.Forms.Label
        Me.cmdBrowseContext_TextMacros = New System.Windows.Forms.Button
        Me.lblContext_TextMacros = New System.Windows.Forms.Label
        Me.CommandMacros = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.cboContext_CommandMacros = New System.Windows.Forms.ComboBox
        Me.cmdClearForm = New System.Windows.Forms.Button
        Me.fraDelay = New System.Windows.Forms.GroupBox
        Me.cmdInsertDelay = New System.Windows.Forms.Button
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.fraRun = New System.Windows.Forms.GroupBox
        Me.cmdAddApplication = New System.Windows.Forms.Button
        Me.cmdBrowseApplications = New System.Windows.Forms.Button
        Me.txtRunApplication = New System.Windows.Forms.TextBox
        Me.cmdExit_CommandMacrosTab = New System.Windows.Forms.Button
        Me.fraCommandViewer = New System.Windows.Forms.GroupBox
        Me.lstCommandViewer = New System.Windows.Forms.ListBox
        Me.cmdClearSequence = New System.Windows.Forms.Button
        Me.cmdCreateMacro = New System.Windows.Forms.Button
        Me.cmdRemove = New System.Windows.Forms.Button
        Me.cmdDown = New System.Windows.Forms.Button
        Me.cmdUp = New System.Windows.Forms.Button
        Me.fraMacroBuilder = New System.Windows.Forms.GroupBox
        Me.cmdCancelKeypress = New System.Windows.Forms.Button
        Me.cmdAddKeypress = New System.Windows.Forms.Button
        Me.txtPreview = New System.Windows.Forms.TextBox
        Me.lblPreview = New System.Windows.Forms.Label
        Me.txtFreeformText = New System.Windows.Forms.TextBox
        Me.lblFreeformText = New System.Windows.Forms.Label
        Me.cboCommandKey = New System.Windows.Forms.ComboBox
        Me.lblCommandKey = New System.Windows.Forms.Label
        Me.chkSHIFT = New System.Windows.Forms.CheckBox
        Me.chkCTRL = New System.Windows.Forms.CheckBox
        Me.chkALT = New System.Windows.Forms.CheckBox
        Me.txtWhenISay_CommandMacros = New System.Windows.Forms.TextBox
        Me.lblWhenISay_CommandMacros = New System.Windows.Forms.Label
        Me.cmdBrowseContext_CommandMacros = New System.Windows.Forms.Button
        Me.lblContext_CommandMacros = New System.Windows.Forms.Label
        Me.MacroEditor = New System.Windows.Forms.TabPage
        Me.fraMacroEditor_Help = New System.Windows.Forms.GroupBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.cmdExit_MacroEditor = New System.Windows.Forms.Button
        Me.cmdCancel_MacroEditor = New System.Windows.Forms.Button
        Me.cmdSaveAs = New System.Windows.Forms.Button
        Me.cmdOpen = New System.Windows.Forms.Button
        Me.txtMacroText = New System.Windows.Forms.TextBox
        Me.TrainFromText = New System.Windows.Forms.TabPage
        Me.cmdExit_TrainFromText = New System.Windows.Forms.Button
        Me.fraTrainFromText = New System.Windows.Forms.GroupBox
        Me.txtTrainFromText_Help = New System.Windows.Forms.TextBox
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdBeginTraining = New System.Windows.Forms.Button
        Me.txtTrainFromText = New System.Windows.Forms.TextBox
        Me.AddToDictionary = New System.Windows.Forms.TabPage
        Me.fraAddToDictionary_Help2 = New System.Windows.Forms.GroupBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.cmdExit_AddToDictionary = New System.Windows.Forms.Button
        Me.fraAddToDictionary = New System.Windows.Forms.GroupBox
        Me.txtAddingWords_Help = New System.Windows.Forms.TextBox
        Me.cmdClear_AddToDictionary = New System.Windows.Forms.Button
        Me.cmdAddWords = New System.Windows.Forms.Button
        Me.txtAddToDictionary = New System.Windows.Forms.TextBox
        Me.Transcription = New System.Windows.Forms.TabPage
        Me.cmdCopy = New System.Windows.Forms.Button
        Me.cmdStop = New System.Windows.Forms.Button
        Me.txtTranscription = New System.Windows.Forms.RichTextBox
        Me.cmdExit_Transcription = New System.Windows.Forms.Button
        Me.cmdClear_Transcription = New System.Windows.Forms.Button
        Me.cmdBeginTranscription = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.cmdBrowse_Transcription = New System.Windows.Forms.Button
        Me.txtFilename = New System.Windows.Forms.TextBox
        Me.fraTranscribeFromWaveFile = New System.Windows.Forms.GroupBox
        Me.txtTranscribeFromWaveFile_Help = New System.Windows.Forms.TextBox
        Me.Help = New System.Windows.Forms.TabPage
        Me.cmdExit_AddFromFile = New System.Windows.Forms.Button
        Me.cmdBegin_AddFromFile = New System.Windows.Forms.Button
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.cmdBrowse_AddFromFile = New System.Windows.Forms.Button
        Me.txtFilename_AddFromFile = New System.Windows.Forms.TextBox
        Me.fraAddFromFile_Help = New System.Windows.Forms.GroupBox
        Me.TxtAddFromFile_Help = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.OpenFileDialog3 = New System.Windows.Forms.OpenFileDialog
        Me.OpenFileDialog4 = New System.Windows.Forms.OpenFileDialog
        Me.TabControl1.SuspendLayout()
        Me.TextMacros.SuspendLayout()
        Me.fraTextMacros_Help.SuspendLayout()
        Me.fraHelp_TextMacros.SuspendLayout()
        Me.CommandMacros.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.fraDelay.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraRun.SuspendLayout()
        Me.fraCommandViewer.SuspendLayout()
        Me.fraMacroBuilder.SuspendLayout()
        Me.MacroEditor.SuspendLayout()
        Me.fraMacroEditor_Help.SuspendLayout()
        Me.TrainFromText.SuspendLayout()
        Me.fraTrainFromText.SuspendLayout()
        Me.AddToDictionary.SuspendLayout()
        Me.fraAddToDictionary_Help2.SuspendLayout()
        Me.fraAddToDictionary.SuspendLayout()
        Me.Transcription.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.fraTranscribeFromWaveFile.SuspendLayout()
        Me.Help.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.fraAddFromFile_Help.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TextMacros)
        Me.TabControl1.Controls.Add(Me.CommandMacros)
        Me.TabControl1.Controls.Add(Me.MacroEditor)
        Me.TabControl1.Controls.Add(Me.TrainFromText)
        Me.TabControl1.Controls.Add(Me.AddToDictionary)
        Me.TabControl1.Controls.Add(Me.Transcription)
        Me.TabControl1.Controls.Add(Me.Help)
        Me.TabControl1.Location = New System.Drawing.Point(12, 9)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(589, 578)
        Me.TabControl1.TabIndex = 0
        '
        'TextMacros
        '
        Me.TextMacros.Controls.Add(Me.fraTextMacros_Help)
        Me.TextMacros.Controls.Add(Me.cboContext_TextMacros)
        Me.TextMacros.Controls.Add(Me.fraHelp_TextMacros)
        Me.TextMacros.Controls.Add(Me.cmdExit)
        Me.TextMacros.Controls.Add(Me.cmdCancel)
        Me.TextMacros.Controls.Add(Me.cmdSave)
        Me.TextMacros.Controls.Add(Me.txtInsertThisText)
        Me.TextMacros.Controls.Add(Me.lblInsertThisText)
        Me.TextMacros.Controls.Add(Me.txtWhenISay)
        Me.TextMacros.Controls.Add(Me.lblWhenISay)
        Me.TextMacros.Controls.Add(Me.cmdBrowseContext_TextMacros)
        Me.TextMacros.Controls.Add(Me.lblContext_TextMacros)
        Me.TextMacros.Location = New System.Drawing.Point(4, 22)
        Me.TextMacros.Name = "TextMacros"
        Me.TextMacros.Padding = New System.Windows.Forms.Padding(3)
        Me.TextMacros.Size = New System.Drawing.Size(581, 552)
        Me.TextMacros.TabIndex = 0
        Me.TextMacros.Text = "Text Macros"
        Me.TextMacros.UseVisualStyleBackColor = True
        '
        'fraTextMacros_Help
        '
        Me.fraTextMacros_Help.Controls.Add(Me.TextBox2)
        Me.fraTextMacros_Help.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTextMacros_Help.Location = New System.Drawing.Point(340, 28)
        Me.fraTextMacros_Help.Name = "fraTextMacros_Help"
        Me.fraTextMacros_Help.Size = New System.Drawing.Size(234, 184)
        Me.fraTextMacros_Help.TabIndex = 101
        Me.fraTextMacros_Help.TabStop = False
        Me.fraTextMacros_Help.Text = "About Text Macros:"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(7, 21)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(221, 157)
        Me.TextBox2.TabIndex = 0
        Me.TextBox2.Text = "Allows you to create reusuable text."
        '
        'cboContext_TextMacros
        '
        Me.cboContext_TextMacros.FormattingEnabled = True
        Me.cboContext_TextMacros.Location = New System.Drawing.Point(19, 37)
        Me.cboContext_TextMacros.Name = "cboContext_TextMacros"
        Me.cboContext_TextMacros.Size = New System.Drawing.Size(154, 21)
        Me.cboContext_TextMacros.TabIndex = 1
        '
        'fraHelp_TextMacros
        '
        Me.fraHelp_TextMacros.Controls.Add(Me.rtfHelp_TextMacros)
        Me.fraHelp_TextMacros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraHelp_TextMacros.Location = New System.Drawing.Point(336, 231)
        Me.fraHelp_TextMacros.Name = "fraHelp_TextMacros"
        Me.fraHelp_TextMacros.Size = New System.Drawing.Size(239, 287)
        Me.fraHelp_TextMacros.TabIndex = 100
        Me.fraHelp_TextMacros.TabStop = False
        Me.fraHelp_TextMacros.Text = "Steps For Creating a Text Macro"
        '
        'rtfHelp_TextMacros
        '
        Me.rtfHelp_TextMacros.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfHelp_TextMacros.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfHelp_TextMacros.Location = New System.Drawing.Point(11, 22)
        Me.rtfHelp_TextMacros.Name = "rtfHelp_TextMacros"
        Me.rtfHelp_TextMacros.ReadOnly = True
        Me.rtfHelp_TextMacros.Size = New System.Drawing.Size(222, 259)
        Me.rtfHelp_TextMacros.TabIndex = 99
        Me.rtfHelp_TextMacros.TabStop = False
        Me.rtfHelp_TextMacros.Text = resources.GetString("rtfHelp_TextMacros.Text")
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(219, 491)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(94, 27)
        Me.cmdExit.TabIndex = 9
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(119, 491)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(94, 27)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(19, 491)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(94, 27)
        Me.cmdSave.TabIndex = 7
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'txtInsertThisText
        '
        Me.txtInsertThisText.Location = New System.Drawing.Point(18, 177)
        Me.txtInsertThisText.Multiline = True
        Me.txtInsertThisText.Name = "txtInsertThisText"
        Me.txtInsertThisText.Size = New System.Drawing.Size(295, 287)
        Me.txtInsertThisText.TabIndex = 6
        '
        'lblInsertThisText
        '
        Me.lblInsertThisText.AutoSize = True
        Me.lblInsertThisText.Location = New System.Drawing.Point(15, 161)
        Me.lblInsertThisText.Name = "lblInsertThisText"
        Me.lblInsertThisText.Size = New System.Drawing.Size(82, 13)
        Me.lblInsertThisText.TabIndex = 5
        Me.lblInsertThisText.Text = "&Insert The Text:"
        '
        'txtWhenISay
        '
        Me.txtWhenISay.Location = New System.Drawing.Point(18, 100)
        Me.txtWhenISay.Name = "txtWhenISay"
        Me.txtWhenISay.Size = New System.Drawing.Size(258, 20)
        Me.txtWhenISay.TabIndex = 4
        '
        'lblWhenISay
        '
        Me.lblWhenISay.AutoSize = True
        Me.lblWhenISay.Location = New System.Drawing.Point(16, 84)
        Me.lblWhenISay.Name = "lblWhenISay"
        Me.lblWhenISay.Size = New System.Drawing.Size(66, 13)
        Me.lblWhenISay.TabIndex = 3
        Me.lblWhenISay.Text = "&When I Say:"
        '
        'cmdBrowseContext_TextMacros
        '
        Me.cmdBrowseContext_TextMacros.Location = New System.Drawing.Point(185, 35)
        Me.cmdBrowseContext_TextMacros.Name = "cmdBrowseContext_TextMacros"
        Me.cmdBrowseContext_TextMacros.Size = New System.Drawing.Size(88, 22)
        Me.cmdBrowseContext_TextMacros.TabIndex = 2
        Me.cmdBrowseContext_TextMacros.Text = "&Browse..."
        Me.cmdBrowseContext_TextMacros.UseVisualStyleBackColor = True
        '
        'lblContext_TextMacros
        '
        Me.lblContext_TextMacros.AutoSize = True
        Me.lblContext_TextMacros.Location = New System.Drawing.Point(16, 16)
        Me.lblContext_TextMacros.Name = "lblContext_TextMacros"
        Me.lblContext_TextMacros.Size = New System.Drawing.Size(94, 13)
        Me.lblContext_TextMacros.TabIndex = 0
        Me.lblContext_TextMacros.Text = "I&n The Context Of:"
        '
        'CommandMacros
        '
        Me.CommandMacros.Controls.Add(Me.GroupBox1)
        Me.CommandMacros.Controls.Add(Me.cboContext_CommandMacros)
        Me.CommandMacros.Controls.Add(Me.cmdClearForm)
        Me.CommandMacros.Controls.Add(Me.fraDelay)
        Me.CommandMacros.Controls.Add(Me.fraRun)
        Me.CommandMacros.Controls.Add(Me.cmdExit_CommandMacrosTab)
        Me.CommandMacros.Controls.Add(Me.fraCommandViewer)
        Me.CommandMacros.Controls.Add(Me.fraMacroBuilder)
        Me.CommandMacros.Controls.Add(Me.txtWhenISay_CommandMacros)
        Me.CommandMacros.Controls.Add(Me.lblWhenISay_CommandMacros)
        Me.CommandMacros.Controls.Add(Me.cmdBrowseContext_CommandMacros)
        Me.CommandMacros.Controls.Add(Me.lblContext_CommandMacros)
        Me.CommandMacros.Location = New System.Drawing.Point(4, 22)
        Me.CommandMacros.Name = "CommandMacros"
        Me.CommandMacros.Padding = New System.Windows.Forms.Padding(3)
        Me.CommandMacros.Size = New System.Drawing.Size(581, 552)
        Me.CommandMacros.TabIndex = 1
        Me.CommandMacros.Text = "Command Macros"
        Me.CommandMacros.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(26, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(530, 48)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "About Command Macros:"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(6, 16)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(518, 26)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "Allows you to create multiple step-by-step commands using common keyboard shortcu" & _
            "ts."
        '
        'cboContext_CommandMacros
        '
        Me.cboContext_CommandMacros.FormattingEnabled = True
        Me.cboContext_CommandMacros.Location = New System.Drawing.Point(23, 91)
        Me.cboContext_CommandMacros.Name = "cboContext_CommandMacros"
        Me.cboContext_CommandMacros.Size = New System.Drawing.Size(153, 21)
        Me.cboContext_CommandMacros.TabIndex = 1
        '
        'cmdClearForm
        '
        Me.cmdClearForm.Location = New System.Drawing.Point(466, 466)
        Me.cmdClearForm.Name = "cmdClearForm"
        Me.cmdClearForm.Size = New System.Drawing.Size(91, 28)
        Me.cmdClearForm.TabIndex = 12
        Me.cmdClearForm.Text = "Cl&ear Form"
        Me.cmdClearForm.UseVisualStyleBackColor = True
        '
        'fraDelay
        '
        Me.fraDelay.AccessibleDescription = "Delay Increment"
        Me.fraDelay.AccessibleName = "Delay Increment"
        Me.fraDelay.Controls.Add(Me.cmdInsertDelay)
        Me.fraDelay.Controls.Add(Me.NumericUpDown1)
        Me.fraDelay.Location = New System.Drawing.Point(308, 427)
        Me.fraDelay.Name = "fraDelay"
        Me.fraDelay.Size = New System.Drawing.Size(140, 99)
        Me.fraDelay.TabIndex = 9
        Me.fraDelay.TabStop = False
        Me.fraDelay.Tag = ""
        Me.fraDelay.Text = "Delay &Increment"
        '
        'cmdInsertDelay
        '
        Me.cmdInsertDelay.Location = New System.Drawing.Point(23, 61)
        Me.cmdInsertDelay.Name = "cmdInsertDelay"
        Me.cmdInsertDelay.Size = New System.Drawing.Size(101, 21)
        Me.cmdInsertDelay.TabIndex = 1
        Me.cmdInsertDelay.Text = "Insert Dela&y"
        Me.cmdInsertDelay.UseVisualStyleBackColor = True
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.DecimalPlaces = 2
        Me.NumericUpDown1.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NumericUpDown1.Location = New System.Drawing.Point(23, 23)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(51, 20)
        Me.NumericUpDown1.TabIndex = 0
        '
        'fraRun
        '
        Me.fraRun.Controls.Add(Me.cmdAddApplication)
        Me.fraRun.Controls.Add(Me.cmdBrowseApplications)
        Me.fraRun.Controls.Add(Me.txtRunApplication)
        Me.fraRun.Location = New System.Drawing.Point(22, 435)
        Me.fraRun.Name = "fraRun"
        Me.fraRun.Size = New System.Drawing.Size(254, 91)
        Me.fraRun.TabIndex = 8
        Me.fraRun.TabStop = False
        Me.fraRun.Text = "Add a Program to R&un"
        '
        'cmdAddApplication
        '
        Me.cmdAddApplication.Location = New System.Drawing.Point(134, 54)
        Me.cmdAddApplication.Name = "cmdAddApplication"
        Me.cmdAddApplication.Size = New System.Drawing.Size(105, 22)
        Me.cmdAddApplication.TabIndex = 2
        Me.cmdAddApplication.Text = "Add Pr&ogram"
        Me.cmdAddApplication.UseVisualStyleBackColor = True
        '
        'cmdBrowseApplications
        '
        Me.cmdBrowseApplications.Location = New System.Drawing.Point(11, 54)
        Me.cmdBrowseApplications.Name = "cmdBrowseApplications"
        Me.cmdBrowseApplications.Size = New System.Drawing.Size(117, 22)
        Me.cmdBrowseApplications.TabIndex = 1
        Me.cmdBrowseApplications.Text = "&Find Program"
        Me.cmdBrowseApplications.UseVisualStyleBackColor = True
        '
        'txtRunApplication
        '
        Me.txtRunApplication.Location = New System.Drawing.Point(11, 21)
        Me.txtRunApplication.Name = "txtRunApplication"
        Me.txtRunApplication.Size = New System.Drawing.Size(228, 20)
        Me.txtRunApplication.TabIndex = 0
        '
        'cmdExit_CommandMacrosTab
        '
        Me.cmdExit_CommandMacrosTab.Location = New System.Drawing.Point(464, 504)
        Me.cmdExit_CommandMacrosTab.Name = "cmdExit_CommandMacrosTab"
        Me.cmdExit_CommandMacrosTab.Size = New System.Drawing.Size(94, 27)
        Me.cmdExit_CommandMacrosTab.TabIndex = 10
        Me.cmdExit_CommandMacrosTab.Text = "E&xit"
        Me.cmdExit_CommandMacrosTab.UseVisualStyleBackColor = True
        '
        'fraCommandViewer
        '
        Me.fraCommandViewer.Controls.Add(Me.lstCommandViewer)
        Me.fraCommandViewer.Controls.Add(Me.cmdClearSequence)
        Me.fraCommandViewer.Controls.Add(Me.cmdCreateMacro)
        Me.fraCommandViewer.Controls.Add(Me.cmdRemove)
        Me.fraCommandViewer.Controls.Add(Me.cmdDown)
        Me.fraCommandViewer.Controls.Add(Me.cmdUp)
        Me.fraCommandViewer.Location = New System.Drawing.Point(308, 77)
        Me.fraCommandViewer.Name = "fraCommandViewer"
        Me.fraCommandViewer.Size = New System.Drawing.Size(250, 343)
        Me.fraCommandViewer.TabIndex = 6
        Me.fraCommandViewer.TabStop = False
        Me.fraCommandViewer.Text = "Command Sequence Viewer"
        '
        'lstCommandViewer
        '
        Me.lstCommandViewer.FormattingEnabled = True
        Me.lstCommandViewer.HorizontalScrollbar = True
        Me.lstCommandViewer.Location = New System.Drawing.Point(23, 26)
        Me.lstCommandViewer.Name = "lstCommandViewer"
        Me.lstCommandViewer.Size = New System.Drawing.Size(146, 173)
        Me.lstCommandViewer.TabIndex = 6
        '
        'cmdClearSequence
        '
        Me.cmdClearSequence.Location = New System.Drawing.Point(23, 285)
        Me.cmdClearSequence.Name = "cmdClearSequence"
        Me.cmdClearSequence.Size = New System.Drawing.Size(213, 35)
        Me.cmdClearSequence.TabIndex = 5
        Me.cmdClearSequence.Text = "Clear Command Se&quence Viewer"
        Me.cmdClearSequence.UseVisualStyleBackColor = True
        '
        'cmdCreateMacro
        '
        Me.cmdCreateMacro.Location = New System.Drawing.Point(23, 231)
        Me.cmdCreateMacro.Name = "cmdCreateMacro"
        Me.cmdCreateMacro.Size = New System.Drawing.Size(213, 39)
        Me.cmdCreateMacro.TabIndex = 4
        Me.cmdCreateMacro.Text = "Create &Macro with Command Sequence"
        Me.cmdCreateMacro.UseVisualStyleBackColor = True
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(177, 130)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(59, 25)
        Me.cmdRemove.TabIndex = 3
        Me.cmdRemove.Text = "&Remove"
        Me.cmdRemove.UseVisualStyleBackColor = True
        '
        'cmdDown
        '
        Me.cmdDown.Location = New System.Drawing.Point(177, 72)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.Size = New System.Drawing.Size(59, 25)
        Me.cmdDown.TabIndex = 2
        Me.cmdDown.Text = "D&own"
        Me.cmdDown.UseVisualStyleBackColor = True
        '
        'cmdUp
        '
        Me.cmdUp.Location = New System.Drawing.Point(177, 42)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(59, 24)
        Me.cmdUp.TabIndex = 1
        Me.cmdUp.Text = "U&p"
        Me.cmdUp.UseVisualStyleBackColor = True
        '
        'fraMacroBuilder
        '
        Me.fraMacroBuilder.Controls.Add(Me.cmdCancelKeypress)
        Me.fraMacroBuilder.Controls.Add(Me.cmdAddKeypress)
        Me.fraMacroBuilder.Controls.Add(Me.txtPreview)
        Me.fraMacroBuilder.Controls.Add(Me.lblPreview)
        Me.fraMacroBuilder.Controls.Add(Me.txtFreeformText)
        Me.fraMacroBuilder.Controls.Add(Me.lblFreeformText)
        Me.fraMacroBuilder.Controls.Add(Me.cboCommandKey)
        Me.fraMacroBuilder.Controls.Add(Me.lblCommandKey)
        Me.fraMacroBuilder.Controls.Add(Me.chkSHIFT)
        Me.fraMacroBuilder.Controls.Add(Me.chkCTRL)
        Me.fraMacroBuilder.Controls.Add(Me.chkALT)
        Me.fraMacroBuilder.Location = New System.Drawing.Point(23, 188)
        Me.fraMacroBuilder.Name = "fraMacroBuilder"
        Me.fraMacroBuilder.Size = New System.Drawing.Size(253, 236)
        Me.fraMacroBuilder.TabIndex = 5
        Me.fraMacroBuilder.TabStop = False
        Me.fraMacroBuilder.Text = "Simulate Keypress"
        '
        'cmdCancelKeypress
        '
        Me.cmdCancelKeypress.Location = New System.Drawing.Point(137, 188)
        Me.cmdCancelKeypress.Name = "cmdCancelKeypress"
        Me.cmdCancelKeypress.Size = New System.Drawing.Size(81, 24)
        Me.cmdCancelKeypress.TabIndex = 11
        Me.cmdCancelKeypress.Text = "C&lear"
        Me.cmdCancelKeypress.UseVisualStyleBackColor = True
        '
        'cmdAddKeypress
        '
        Me.cmdAddKeypress.Location = New System.Drawing.Point(31, 188)
        Me.cmdAddKeypress.Name = "cmdAddKeypress"
        Me.cmdAddKeypress.Size = New System.Drawing.Size(76, 24)
        Me.cmdAddKeypress.TabIndex = 10
        Me.cmdAddKeypress.Text = "A&dd"
        Me.cmdAddKeypress.UseVisualStyleBackColor = True
        '
        'txtPreview
        '
        Me.txtPreview.Enabled = False
        Me.txtPreview.Location = New System.Drawing.Point(11, 150)
        Me.txtPreview.Name = "txtPreview"
        Me.txtPreview.Size = New System.Drawing.Size(231, 20)
        Me.txtPreview.TabIndex = 9
        '
        'lblPreview
        '
        Me.lblPreview.AutoSize = True
        Me.lblPreview.Location = New System.Drawing.Point(9, 134)
        Me.lblPreview.Name = "lblPreview"
        Me.lblPreview.Size = New System.Drawing.Size(98, 13)
        Me.lblPreview.TabIndex = 8
        Me.lblPreview.Text = "Keystroke Preview:"
        '
        'txtFreeformText
        '
        Me.txtFreeformText.Location = New System.Drawing.Point(88, 95)
        Me.txtFreeformText.Name = "txtFreeformText"
        Me.txtFreeformText.Size = New System.Drawing.Size(157, 20)
        Me.txtFreeformText.TabIndex = 6
        '
        'lblFreeformText
        '
        Me.lblFreeformText.AutoSize = True
        Me.lblFreeformText.Location = New System.Drawing.Point(85, 81)
        Me.lblFreeformText.Name = "lblFreeformText"
        Me.lblFreeformText.Size = New System.Drawing.Size(133, 13)
        Me.lblFreeformText.TabIndex = 5
        Me.lblFreeformText.Text = "Numbers, &Letters, Words..."
        '
        'cboCommandKey
        '
        Me.cboCommandKey.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCommandKey.FormattingEnabled = True
        Me.cboCommandKey.Items.AddRange(New Object() {"BACKSPACE", "BS", "BKSP", "CAPSLOCK", "DEL", "DELETE", "DOWN", "END", "ENTER", "ESC", "HOME", "INS", "INSERT", "LEFT", "NUMLOCK", "PGDN", "PGUP", "RIGHT", "SCROLLLOCK", "TAB", "UP", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12", "NUM0", "NUM1", "NUM2", "NUM3", "NUM4", "NUM5", "NUM6", "NUM7", "NUM8", "NUM9", "NUM+", "NUM-", "NUM*", "NUM/", "NUM.", "NUM~", "LALT", "ALT", "RALT", "LSHIFT", "SHIFT", "RSHIFT", "LCTRL", "CTRL", "RCTRL", "LWIN", "WIN", "RWIN", "MENU", "BREAK", "PRTSC", "SLEEP", "CAPSLOCK+", "CAPSLOCK-", "NUMLOCK+", "NUMLOCK-", "SCROLLLOCK+", "SCROLLLOCK-"})
        Me.cboCommandKey.Location = New System.Drawing.Point(88, 40)
        Me.cboCommandKey.Name = "cboCommandKey"
        Me.cboCommandKey.Size = New System.Drawing.Size(157, 21)
        Me.cboCommandKey.TabIndex = 4
        '
        'lblCommandKey
        '
        Me.lblCommandKey.AutoSize = True
        Me.lblCommandKey.Location = New System.Drawing.Point(85, 24)
        Me.lblCommandKey.Name = "lblCommandKey"
        Me.lblCommandKey.Size = New System.Drawing.Size(78, 13)
        Me.lblCommandKey.TabIndex = 3
        Me.lblCommandKey.Text = "Command &Key:"
        '
        'chkSHIFT
        '
        Me.chkSHIFT.AutoSize = True
        Me.chkSHIFT.Location = New System.Drawing.Point(11, 74)
        Me.chkSHIFT.Name = "chkSHIFT"
        Me.chkSHIFT.Size = New System.Drawing.Size(57, 17)
        Me.chkSHIFT.TabIndex = 2
        Me.chkSHIFT.Text = "&SHIFT"
        Me.chkSHIFT.UseVisualStyleBackColor = True
        '
        'chkCTRL
        '
        Me.chkCTRL.AutoSize = True
        Me.chkCTRL.Location = New System.Drawing.Point(11, 51)
        Me.chkCTRL.Name = "chkCTRL"
        Me.chkCTRL.Size = New System.Drawing.Size(54, 17)
        Me.chkCTRL.TabIndex = 1
        Me.chkCTRL.Text = "&CTRL"
        Me.chkCTRL.UseVisualStyleBackColor = True
        '
        'chkALT
        '
        Me.chkALT.AutoSize = True
        Me.chkALT.Location = New System.Drawing.Point(11, 28)
        Me.chkALT.Name = "chkALT"
        Me.chkALT.Size = New System.Drawing.Size(46, 17)
        Me.chkALT.TabIndex = 0
        Me.chkALT.Text = "&ALT"
        Me.chkALT.UseVisualStyleBackColor = True
        '
        'txtWhenISay_CommandMacros
        '
        Me.txtWhenISay_CommandMacros.Location = New System.Drawing.Point(22, 146)
        Me.txtWhenISay_CommandMacros.Name = "txtWhenISay_CommandMacros"
        Me.txtWhenISay_CommandMacros.Size = New System.Drawing.Size(258, 20)
        Me.txtWhenISay_CommandMacros.TabIndex = 4
        '
        'lblWhenISay_CommandMacros
        '
        Me.lblWhenISay_CommandMacros.AutoSize = True
        Me.lblWhenISay_CommandMacros.Location = New System.Drawing.Point(20, 130)
        Me.lblWhenISay_CommandMacros.Name = "lblWhenISay_CommandMacros"
        Me.lblWhenISay_CommandMacros.Size = New System.Drawing.Size(66, 13)
        Me.lblWhenISay_CommandMacros.TabIndex = 3
        Me.lblWhenISay_CommandMacros.Text = "&When I Say:"
        '
        'cmdBrowseContext_CommandMacros
        '
        Me.cmdBrowseContext_CommandMacros.Location = New System.Drawing.Point(189, 89)
        Me.cmdBrowseContext_CommandMacros.Name = "cmdBrowseContext_CommandMacros"
        Me.cmdBrowseContext_CommandMacros.Size = New System.Drawing.Size(88, 22)
        Me.cmdBrowseContext_CommandMacros.TabIndex = 2
        Me.cmdBrowseContext_CommandMacros.Text = "&Browse..."
        Me.cmdBrowseContext_CommandMacros.UseVisualStyleBackColor = True
        '
        'lblContext_CommandMacros
        '
        Me.lblContext_CommandMacros.AutoSize = True
        Me.lblContext_CommandMacros.Location = New System.Drawing.Point(19, 70)
        Me.lblContext_CommandMacros.Name = "lblContext_CommandMacros"
        Me.lblContext_CommandMacros.Size = New System.Drawing.Size(94, 13)
        Me.lblContext_CommandMacros.TabIndex = 0
        Me.lblContext_CommandMacros.Text = "I&n The Context Of:"
        '
        'MacroEditor
        '
        Me.MacroEditor.Controls.Add(Me.fraMacroEditor_Help)
        Me.MacroEditor.Controls.Add(Me.cmdExit_MacroEditor)
        Me.MacroEditor.Controls.Add(Me.cmdCancel_MacroEditor)
        Me.MacroEditor.Controls.Add(Me.cmdSaveAs)
        Me.MacroEditor.Controls.Add(Me.cmdOpen)
        Me.MacroEditor.Controls.Add(Me.txtMacroText)
        Me.MacroEditor.Location = New System.Drawing.Point(4, 22)
        Me.MacroEditor.Name = "MacroEditor"
        Me.MacroEditor.Padding = New System.Windows.Forms.Padding(3)
        Me.MacroEditor.Size = New System.Drawing.Size(581, 552)
        Me.MacroEditor.TabIndex = 2
        Me.MacroEditor.Text = "Macro Editor"
        Me.MacroEditor.UseVisualStyleBackColor = True
        '
        'fraMacroEditor_Help
        '
        Me.fraMacroEditor_Help.Controls.Add(Me.TextBox3)
        Me.fraMacroEditor_Help.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMacroEditor_Help.Location = New System.Drawing.Point(17, 13)
        Me.fraMacroEditor_Help.Name = "fraMacroEditor_Help"
        Me.fraMacroEditor_Help.Size = New System.Drawing.Size(452, 101)
        Me.fraMacroEditor_Help.TabIndex = 5
        Me.fraMacroEditor_Help.TabStop = False
        Me.fraMacroEditor_Help.Text = "About Macro Editor:"
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(14, 18)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(427, 71)
        Me.TextBox3.TabIndex = 0
        Me.TextBox3.Text = "For advanced users (and those who want to learn more).  This tab allows you to ma" & _
            "nually create, edit and review existing macros."
        '
        'cmdExit_MacroEditor
        '
        Me.cmdExit_MacroEditor.Location = New System.Drawing.Point(485, 490)
        Me.cmdExit_MacroEditor.Name = "cmdExit_MacroEditor"
        Me.cmdExit_MacroEditor.Size = New System.Drawing.Size(81, 27)
        Me.cmdExit_MacroEditor.TabIndex = 4
        Me.cmdExit_MacroEditor.Text = "E&xit"
        Me.cmdExit_MacroEditor.UseVisualStyleBackColor = True
        '
        'cmdCancel_MacroEditor
        '
        Me.cmdCancel_MacroEditor.Location = New System.Drawing.Point(380, 490)
        Me.cmdCancel_MacroEditor.Name = "cmdCancel_MacroEditor"
        Me.cmdCancel_MacroEditor.Size = New System.Drawing.Size(90, 27)
        Me.cmdCancel_MacroEditor.TabIndex = 3
        Me.cmdCancel_MacroEditor.Text = "&Clear"
        Me.cmdCancel_MacroEditor.UseVisualStyleBackColor = True
        '
        'cmdSaveAs
        '
        Me.cmdSaveAs.Location = New System.Drawing.Point(114, 490)
        Me.cmdSaveAs.Name = "cmdSaveAs"
        Me.cmdSaveAs.Size = New System.Drawing.Size(86, 27)
        Me.cmdSaveAs.TabIndex = 2
        Me.cmdSaveAs.Text = "Save &As..."
        Me.cmdSaveAs.UseVisualStyleBackColor = True
        '
        'cmdOpen
        '
        Me.cmdOpen.Location = New System.Drawing.Point(11, 490)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(87, 27)
        Me.cmdOpen.TabIndex = 1
        Me.cmdOpen.Text = "&Open..."
        Me.cmdOpen.UseVisualStyleBackColor = True
        '
        'txtMacroText
        '
        Me.txtMacroText.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMacroText.Location = New System.Drawing.Point(10, 131)
        Me.txtMacroText.Multiline = True
        Me.txtMacroText.Name = "txtMacroText"
        Me.txtMacroText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMacroText.Size = New System.Drawing.Size(556, 333)
        Me.txtMacroText.TabIndex = 0
        Me.txtMacroText.WordWrap = False
        '
        'TrainFromText
        '
        Me.TrainFromText.Controls.Add(Me.cmdExit_TrainFromText)
        Me.TrainFromText.Controls.Add(Me.fraTrainFromText)
        Me.TrainFromText.Controls.Add(Me.cmdClear)
        Me.TrainFromText.Controls.Add(Me.cmdBeginTraining)
        Me.TrainFromText.Controls.Add(Me.txtTrainFromText)
        Me.TrainFromText.Location = New System.Drawing.Point(4, 22)
        Me.TrainFromText.Name = "TrainFromText"
        Me.TrainFromText.Padding = New System.Windows.Forms.Padding(3)
        Me.TrainFromText.Size = New System.Drawing.Size(581, 552)
        Me.TrainFromText.TabIndex = 3
        Me.TrainFromText.Text = "Train From Text"
        Me.TrainFromText.UseVisualStyleBackColor = True
        '
        'cmdExit_TrainFromText
        '
        Me.cmdExit_TrainFromText.Location = New System.Drawing.Point(430, 505)
        Me.cmdExit_TrainFromText.Name = "cmdExit_TrainFromText"
        Me.cmdExit_TrainFromText.Size = New System.Drawing.Size(117, 30)
        Me.cmdExit_TrainFromText.TabIndex = 6
        Me.cmdExit_TrainFromText.Text = "E&xit"
        Me.cmdExit_TrainFromText.UseVisualStyleBackColor = True
        '
        'fraTrainFromText
        '
        Me.fraTrainFromText.Controls.Add(Me.txtTrainFromText_Help)
        Me.fraTrainFromText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTrainFromText.Location = New System.Drawing.Point(9, 12)
        Me.fraTrainFromText.Name = "fraTrainFromText"
        Me.fraTrainFromText.Size = New System.Drawing.Size(559, 201)
        Me.fraTrainFromText.TabIndex = 5
        Me.fraTrainFromText.TabStop = False
        Me.fraTrainFromText.Text = "About Train From Text:"
        '
        'txtTrainFromText_Help
        '
        Me.txtTrainFromText_Help.BackColor = System.Drawing.SystemColors.Control
        Me.txtTrainFromText_Help.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrainFromText_Help.Location = New System.Drawing.Point(6, 13)
        Me.txtTrainFromText_Help.Multiline = True
        Me.txtTrainFromText_Help.Name = "txtTrainFromText_Help"
        Me.txtTrainFromText_Help.ReadOnly = True
        Me.txtTrainFromText_Help.Size = New System.Drawing.Size(547, 182)
        Me.txtTrainFromText_Help.TabIndex = 0
        Me.txtTrainFromText_Help.Text = resources.GetString("txtTrainFromText_Help.Text")
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(227, 505)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(105, 30)
        Me.cmdClear.TabIndex = 4
        Me.cmdClear.Text = "&Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdBeginTraining
        '
        Me.cmdBeginTraining.Location = New System.Drawing.Point(80, 505)
        Me.cmdBeginTraining.Name = "cmdBeginTraining"
        Me.cmdBeginTraining.Size = New System.Drawing.Size(112, 30)
        Me.cmdBeginTraining.TabIndex = 3
        Me.cmdBeginTraining.Text = "Begin &Training"
        Me.cmdBeginTraining.UseVisualStyleBackColor = True
        '
        'txtTrainFromText
        '
        Me.txtTrainFromText.Location = New System.Drawing.Point(9, 219)
        Me.txtTrainFromText.Multiline = True
        Me.txtTrainFromText.Name = "txtTrainFromText"
        Me.txtTrainFromText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTrainFromText.Size = New System.Drawing.Size(559, 271)
        Me.txtTrainFromText.TabIndex = 2
        Me.txtTrainFromText.Text = resources.GetString("txtTrainFromText.Text")
        '
        'AddToDictionary
        '
        Me.AddToDictionary.Controls.Add(Me.fraAddToDictionary_Help2)
        Me.AddToDictionary.Controls.Add(Me.cmdExit_AddToDictionary)
        Me.AddToDictionary.Controls.Add(Me.fraAddToDictionary)
        Me.AddToDictionary.Controls.Add(Me.cmdClear_AddToDictionary)
        Me.AddToDictionary.Controls.Add(Me.cmdAddWords)
        Me.AddToDictionary.Controls.Add(Me.txtAddToDictionary)
        Me.AddToDictionary.Location = New System.Drawing.Point(4, 22)
        Me.AddToDictionary.Name = "AddToDictionary"
        Me.AddToDictionary.Padding = New System.Windows.Forms.Padding(3)
        Me.AddToDictionary.Size = New System.Drawing.Size(581, 552)
        Me.AddToDictionary.TabIndex = 5
        Me.AddToDictionary.Text = "Add To Dictionary"
        Me.AddToDictionary.UseVisualStyleBackColor = True
        '
        'fraAddToDictionary_Help2
        '
        Me.fraAddToDictionary_Help2.Controls.Add(Me.TextBox4)
        Me.fraAddToDictionary_Help2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAddToDictionary_Help2.Location = New System.Drawing.Point(286, 454)
        Me.fraAddToDictionary_Help2.Name = "fraAddToDictionary_Help2"
        Me.fraAddToDictionary_Help2.Size = New System.Drawing.Size(277, 85)
        Me.fraAddToDictionary_Help2.TabIndex = 6
        Me.fraAddToDictionary_Help2.TabStop = False
        Me.fraAddToDictionary_Help2.Text = "Note:"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(8, 16)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(263, 63)
        Me.TextBox4.TabIndex = 0
        Me.TextBox4.Text = " If you  would like to edit your speech dictionary, just click (or say) ‘Add Word" & _
            "s’ with no words in the text box."
        '
        'cmdExit_AddToDictionary
        '
        Me.cmdExit_AddToDictionary.Location = New System.Drawing.Point(157, 454)
        Me.cmdExit_AddToDictionary.Name = "cmdExit_AddToDictionary"
        Me.cmdExit_AddToDictionary.Size = New System.Drawing.Size(112, 30)
        Me.cmdExit_AddToDictionary.TabIndex = 5
        Me.cmdExit_AddToDictionary.Text = "E&xit"
        Me.cmdExit_AddToDictionary.UseVisualStyleBackColor = True
        '
        'fraAddToDictionary
        '
        Me.fraAddToDictionary.Controls.Add(Me.txtAddingWords_Help)
        Me.fraAddToDictionary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAddToDictionary.Location = New System.Drawing.Point(286, 17)
        Me.fraAddToDictionary.Name = "fraAddToDictionary"
        Me.fraAddToDictionary.Size = New System.Drawing.Size(278, 431)
        Me.fraAddToDictionary.TabIndex = 4
        Me.fraAddToDictionary.TabStop = False
        Me.fraAddToDictionary.Text = "About Add To Dictionary:"
        '
        'txtAddingWords_Help
        '
        Me.txtAddingWords_Help.BackColor = System.Drawing.SystemColors.Control
        Me.txtAddingWords_Help.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddingWords_Help.Location = New System.Drawing.Point(6, 19)
        Me.txtAddingWords_Help.Multiline = True
        Me.txtAddingWords_Help.Name = "txtAddingWords_Help"
        Me.txtAddingWords_Help.ReadOnly = True
        Me.txtAddingWords_Help.Size = New System.Drawing.Size(265, 402)
        Me.txtAddingWords_Help.TabIndex = 0
        Me.txtAddingWords_Help.Text = resources.GetString("txtAddingWords_Help.Text")
        '
        'cmdClear_AddToDictionary
        '
        Me.cmdClear_AddToDictionary.Location = New System.Drawing.Point(157, 392)
        Me.cmdClear_AddToDictionary.Name = "cmdClear_AddToDictionary"
        Me.cmdClear_AddToDictionary.Size = New System.Drawing.Size(112, 30)
        Me.cmdClear_AddToDictionary.TabIndex = 3
        Me.cmdClear_AddToDictionary.Text = "&Clear"
        Me.cmdClear_AddToDictionary.UseVisualStyleBackColor = True
        '
        'cmdAddWords
        '
        Me.cmdAddWords.Location = New System.Drawing.Point(25, 392)
        Me.cmdAddWords.Name = "cmdAddWords"
        Me.cmdAddWords.Size = New System.Drawing.Size(112, 30)
        Me.cmdAddWords.TabIndex = 2
        Me.cmdAddWords.Text = "&Add Words"
        Me.cmdAddWords.UseVisualStyleBackColor = True
        '
        'txtAddToDictionary
        '
        Me.txtAddToDictionary.Location = New System.Drawing.Point(25, 31)
        Me.txtAddToDictionary.Multiline = True
        Me.txtAddToDictionary.Name = "txtAddToDictionary"
        Me.txtAddToDictionary.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtAddToDictionary.Size = New System.Drawing.Size(244, 339)
        Me.txtAddToDictionary.TabIndex = 0
        '
        'Transcription
        '
        Me.Transcription.Controls.Add(Me.cmdCopy)
        Me.Transcription.Controls.Add(Me.cmdStop)
        Me.Transcription.Controls.Add(Me.txtTranscription)
        Me.Transcription.Controls.Add(Me.cmdExit_Transcription)
        Me.Transcription.Controls.Add(Me.cmdClear_Transcription)
        Me.Transcription.Controls.Add(Me.cmdBeginTranscription)
        Me.Transcription.Controls.Add(Me.StatusStrip1)
        Me.Transcription.Controls.Add(Me.cmdBrowse_Transcription)
        Me.Transcription.Controls.Add(Me.txtFilename)
        Me.Transcription.Controls.Add(Me.fraTranscribeFromWaveFile)
        Me.Transcription.Location = New System.Drawing.Point(4, 22)
        Me.Transcription.Name = "Transcription"
        Me.Transcription.Padding = New System.Windows.Forms.Padding(3)
        Me.Transcription.Size = New System.Drawing.Size(581, 552)
        Me.Transcription.TabIndex = 6
        Me.Transcription.Text = "Transcription"
        Me.Transcription.UseVisualStyleBackColor = True
        '
        'cmdCopy
        '
        Me.cmdCopy.Location = New System.Drawing.Point(242, 478)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(106, 32)
        Me.cmdCopy.TabIndex = 6
        Me.cmdCopy.Text = "C&opy to Clipboard"
        Me.cmdCopy.UseVisualStyleBackColor = True
        '
        'cmdStop
        '
        Me.cmdStop.Enabled = False
        Me.cmdStop.Location = New System.Drawing.Point(130, 478)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(106, 32)
        Me.cmdStop.TabIndex = 5
        Me.cmdStop.Text = "&Stop"
        Me.cmdStop.UseVisualStyleBackColor = True
        '
        'txtTranscription
        '
        Me.txtTranscription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTranscription.Location = New System.Drawing.Point(18, 259)
        Me.txtTranscription.Name = "txtTranscription"
        Me.txtTranscription.Size = New System.Drawing.Size(547, 205)
        Me.txtTranscription.TabIndex = 3
        Me.txtTranscription.Text = ""
        '
        'cmdExit_Transcription
        '
        Me.cmdExit_Transcription.Location = New System.Drawing.Point(466, 478)
        Me.cmdExit_Transcription.Name = "cmdExit_Transcription"
        Me.cmdExit_Transcription.Size = New System.Drawing.Size(100, 32)
        Me.cmdExit_Transcription.TabIndex = 8
        Me.cmdExit_Transcription.Text = "E&xit"
        Me.cmdExit_Transcription.UseVisualStyleBackColor = True
        '
        'cmdClear_Transcription
        '
        Me.cmdClear_Transcription.Location = New System.Drawing.Point(354, 478)
        Me.cmdClear_Transcription.Name = "cmdClear_Transcription"
        Me.cmdClear_Transcription.Size = New System.Drawing.Size(106, 32)
        Me.cmdClear_Transcription.TabIndex = 7
        Me.cmdClear_Transcription.Text = "&Clear"
        Me.cmdClear_Transcription.UseVisualStyleBackColor = True
        '
        'cmdBeginTranscription
        '
        Me.cmdBeginTranscription.Location = New System.Drawing.Point(18, 477)
        Me.cmdBeginTranscription.Name = "cmdBeginTranscription"
        Me.cmdBeginTranscription.Size = New System.Drawing.Size(106, 32)
        Me.cmdBeginTranscription.TabIndex = 4
        Me.cmdBeginTranscription.Text = "Begin &Transcription"
        Me.cmdBeginTranscription.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(3, 527)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(575, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'cmdBrowse_Transcription
        '
        Me.cmdBrowse_Transcription.Location = New System.Drawing.Point(409, 234)
        Me.cmdBrowse_Transcription.Name = "cmdBrowse_Transcription"
        Me.cmdBrowse_Transcription.Size = New System.Drawing.Size(76, 22)
        Me.cmdBrowse_Transcription.TabIndex = 2
        Me.cmdBrowse_Transcription.Text = "&Browse..."
        Me.cmdBrowse_Transcription.UseVisualStyleBackColor = True
        '
        'txtFilename
        '
        Me.txtFilename.Location = New System.Drawing.Point(18, 234)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.Size = New System.Drawing.Size(371, 20)
        Me.txtFilename.TabIndex = 1
        '
        'fraTranscribeFromWaveFile
        '
        Me.fraTranscribeFromWaveFile.Controls.Add(Me.txtTranscribeFromWaveFile_Help)
        Me.fraTranscribeFromWaveFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTranscribeFromWaveFile.Location = New System.Drawing.Point(18, 16)
        Me.fraTranscribeFromWaveFile.Name = "fraTranscribeFromWaveFile"
        Me.fraTranscribeFromWaveFile.Size = New System.Drawing.Size(548, 200)
        Me.fraTranscribeFromWaveFile.TabIndex = 0
        Me.fraTranscribeFromWaveFile.TabStop = False
        Me.fraTranscribeFromWaveFile.Text = "Transcribe From Wave File:"
        '
        'txtTranscribeFromWaveFile_Help
        '
        Me.txtTranscribeFromWaveFile_Help.BackColor = System.Drawing.SystemColors.Control
        Me.txtTranscribeFromWaveFile_Help.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTranscribeFromWaveFile_Help.Location = New System.Drawing.Point(6, 19)
        Me.txtTranscribeFromWaveFile_Help.Multiline = True
        Me.txtTranscribeFromWaveFile_Help.Name = "txtTranscribeFromWaveFile_Help"
        Me.txtTranscribeFromWaveFile_Help.ReadOnly = True
        Me.txtTranscribeFromWaveFile_Help.Size = New System.Drawing.Size(536, 175)
        Me.txtTranscribeFromWaveFile_Help.TabIndex = 0
        Me.txtTranscribeFromWaveFile_Help.Text = resources.GetString("txtTranscribeFromWaveFile_Help.Text")
        '
        'Help
        '
        Me.Help.Controls.Add(Me.cmdExit_AddFromFile)
        Me.Help.Controls.Add(Me.cmdBegin_AddFromFile)
        Me.Help.Controls.Add(Me.StatusStrip2)
        Me.Help.Controls.Add(Me.cmdBrowse_AddFromFile)
        Me.Help.Controls.Add(Me.txtFilename_AddFromFile)
        Me.Help.Controls.Add(Me.fraAddFromFile_Help)
        Me.Help.Location = New System.Drawing.Point(4, 22)
        Me.Help.Name = "Help"
        Me.Help.Padding = New System.Windows.Forms.Padding(3)
        Me.Help.Size = New System.Drawing.Size(581, 552)
        Me.Help.TabIndex = 7
        Me.Help.Text = "Add From File"
        Me.Help.UseVisualStyleBackColor = True
        '
        'cmdExit_AddFromFile
        '
        Me.cmdExit_AddFromFile.Location = New System.Drawing.Point(265, 327)
        Me.cmdExit_AddFromFile.Name = "cmdExit_AddFromFile"
        Me.cmdExit_AddFromFile.Size = New System.Drawing.Size(120, 33)
        Me.cmdExit_AddFromFile.TabIndex = 5
        Me.cmdExit_AddFromFile.Text = "E&xit"
        Me.cmdExit_AddFromFile.UseVisualStyleBackColor = True
        '
        'cmdBegin_AddFromFile
        '
        Me.cmdBegin_AddFromFile.Location = New System.Drawing.Point(115, 327)
        Me.cmdBegin_AddFromFile.Name = "cmdBegin_AddFromFile"
        Me.cmdBegin_AddFromFile.Size = New System.Drawing.Size(120, 33)
        Me.cmdBegin_AddFromFile.TabIndex = 4
        Me.cmdBegin_AddFromFile.Text = "Begin &Add From File"
        Me.cmdBegin_AddFromFile.UseVisualStyleBackColor = True
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2})
        Me.StatusStrip2.Location = New System.Drawing.Point(3, 527)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(575, 22)
        Me.StatusStrip2.TabIndex = 3
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 17)
        '
        'cmdBrowse_AddFromFile
        '
        Me.cmdBrowse_AddFromFile.Location = New System.Drawing.Point(402, 273)
        Me.cmdBrowse_AddFromFile.Name = "cmdBrowse_AddFromFile"
        Me.cmdBrowse_AddFromFile.Size = New System.Drawing.Size(76, 20)
        Me.cmdBrowse_AddFromFile.TabIndex = 2
        Me.cmdBrowse_AddFromFile.Text = "&Browse..."
        Me.cmdBrowse_AddFromFile.UseVisualStyleBackColor = True
        '
        'txtFilename_AddFromFile
        '
        Me.txtFilename_AddFromFile.Location = New System.Drawing.Point(14, 273)
        Me.txtFilename_AddFromFile.Name = "txtFilename_AddFromFile"
        Me.txtFilename_AddFromFile.Size = New System.Drawing.Size(371, 20)
        Me.txtFilename_AddFromFile.TabIndex = 1
        '
        'fraAddFromFile_Help
        '
        Me.fraAddFromFile_Help.Controls.Add(Me.TxtAddFromFile_Help)
        Me.fraAddFromFile_Help.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAddFromFile_Help.Location = New System.Drawing.Point(14, 9)
        Me.fraAddFromFile_Help.Name = "fraAddFromFile_Help"
        Me.fraAddFromFile_Help.Size = New System.Drawing.Size(548, 199)
        Me.fraAddFromFile_Help.TabIndex = 0
        Me.fraAddFromFile_Help.TabStop = False
        Me.fraAddFromFile_Help.Text = "Add Text From File:"
        '
        'TxtAddFromFile_Help
        '
        Me.TxtAddFromFile_Help.BackColor = System.Drawing.SystemColors.Control
        Me.TxtAddFromFile_Help.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddFromFile_Help.Location = New System.Drawing.Point(13, 19)
        Me.TxtAddFromFile_Help.Multiline = True
        Me.TxtAddFromFile_Help.Name = "TxtAddFromFile_Help"
        Me.TxtAddFromFile_Help.Size = New System.Drawing.Size(524, 164)
        Me.TxtAddFromFile_Help.TabIndex = 0
        Me.TxtAddFromFile_Help.Text = resources.GetString("TxtAddFromFile_Help.Text")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(19, 106)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(249, 13)
        Me.LinkLabel1.TabIndex = 9
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "https://www.vendor-shop.example/forum/Default.asp"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Online &Chat Forum:"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(19, 165)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(184, 13)
        Me.LinkLabel2.TabIndex = 3
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "http://download.product-site.example/"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "&Download Speech Macros:"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(19, 288)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(159, 13)
        Me.LinkLabel3.TabIndex = 7
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "http://www.vendor-shop.example/"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 275)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(161, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Best &Microphones, Best Service:"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(19, 229)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(289, 13)
        Me.LinkLabel4.TabIndex = 5
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "http://tech.groups.yahoo.com/group/ms-speech/messages"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 216)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Macro &Examples:"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Enabled = False
        Me.LinkLabel5.Location = New System.Drawing.Point(19, 51)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(73, 13)
        Me.LinkLabel5.TabIndex = 1
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Coming Soon!"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Online &Help File:"
        '
        'OpenFileDialog4
        '
        Me.OpenFileDialog4.FileName = "OpenFileDialog4"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(609, 599)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Windows™ Speech Recognition Toolkit"
        Me.TabControl1.ResumeLayout(False)
        Me.TextMacros.ResumeLayout(False)
        Me.TextMacros.PerformLayout()
        Me.fraTextMacros_Help.ResumeLayout(False)
        Me.fraTextMacros_Help.PerformLayout()
        Me.fraHelp_TextMacros.ResumeLayout(False)
        Me.CommandMacros.ResumeLayout(False)
        Me.CommandMacros.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.fraDelay.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraRun.ResumeLayout(False)
        Me.fraRun.PerformLayout()
        Me.fraCommandViewer.ResumeLayout(False)
        Me.fraMacroBuilder.ResumeLayout(False)
        Me.fraMacroBuilder.PerformLayout()
        Me.MacroEditor.ResumeLayout(False)
        Me.MacroEditor.PerformLayout()
        Me.fraMacroEditor_Help.ResumeLayout(False)
        Me.fraMacroEditor_Help.PerformLayout()
        Me.TrainFromText.ResumeLayout(False)
        Me.TrainFromText.PerformLayout()
        Me.fraTrainFromText.ResumeLayout(False)
        Me.fraTrainFromText.PerformLayout()
        Me.AddToDictionary.ResumeLayout(False)
        Me.AddToDictionary.PerformLayout()
        Me.fraAddToDictionary_Help2.ResumeLayout(False)
        Me.fraAddToDictionary_Help2.PerformLayout()
        Me.fraAddToDictionary.ResumeLayout(False)
        Me.fraAddToDictionary.PerformLayout()
        Me.Transcription.ResumeLayout(False)
        Me.Transcription.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.fraTranscribeFromWaveFile.ResumeLayout(False)
        Me.fraTranscribeFromWaveFile.PerformLayout()
        Me.Help.ResumeLayout(False)
        Me.Help.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.fraAddFromFile_Help.ResumeLayout(False)
        Me.fraAddFromFile_Help.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdConfigureCancel As System.Windows.Forms.Button
	Public WithEvents cmdConfigureOK As System.Windows.Forms.Button
	Public WithEvents cmdView As System.Windows.Forms.Button
	Public WithEvents cmdConvert As System.Windows.Forms.Button
	Public WithEvents cmdQuit As System.Windows.Forms.Button
	Public cdlOpenOpen As System.Windows.Forms.OpenFileDialog
	Public cdlOpenSave As System.Windows.Forms.SaveFileDialog
	Public WithEvents _sbPositivePay_Panel1 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents _sbPositivePay_Panel3 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents _sbPositivePay_Panel4 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents _sbPositivePay_Panel5 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents _sbPositivePay_Panel6 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents _sbPositivePay_Panel7 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents sbPositivePay As System.Windows.Forms.StatusStrip
	Public WithEvents rtbView As System.Windows.Forms.RichTextBox
	Public WithEvents cmdDestinationFile As System.Windows.Forms.Button
	Public WithEvents cmdSourceFile As System.Windows.Forms.Button
	Public WithEvents txtDestinationFile As System.Windows.Forms.TextBox
	Public WithEvents txtSourceFile As System.Windows.Forms.TextBox
	Public WithEvents cboOther As System.Windows.Forms.ComboBox
	Public WithEvents cboBank As System.Windows.Forms.ComboBox
	Public WithEvents txtSourceFolder As System.Windows.Forms.TextBox
	Public WithEvents txtDestinationFolder As System.Windows.Forms.TextBox
	Public WithEvents cmdSourceFolder As System.Windows.Forms.Button
	Public WithEvents cmdDestinationFolder As System.Windows.Forms.Button
	Public WithEvents lblDestinationFile As System.Windows.Forms.Label
	Public WithEvents lblSourceFile As System.Windows.Forms.Label
	Public WithEvents lblOther As System.Windows.Forms.Label
	Public WithEvents lblBank As System.Windows.Forms.Label
	Public WithEvents lblSourceFolder As System.Windows.Forms.Label
	Public WithEvents lblDestinationFolder As System.Windows.Forms.Label
	Public WithEvents fraPositivePay As System.Windows.Forms.GroupBox
	Public WithEvents lblCopyright As System.Windows.Forms.Label
	Public WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSetup As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpPositivePay As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Sep As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdConfigureCancel = New System.Windows.Forms.Button
		Me.cmdConfigureOK = New System.Windows.Forms.Button
		Me.cmdView = New System.Windows.Forms.Button
		Me.cmdConvert = New System.Windows.Forms.Button
		Me.cmdQuit = New System.Windows.Forms.Button
		Me.cmdConvertCancel = New System.Windows.Forms.Button
		Me.cdlOpenOpen = New System.Windows.Forms.OpenFileDialog
		Me.cdlOpenSave = New System.Windows.Forms.SaveFileDialog
		Me.sbPositivePay = New System.Windows.Forms.StatusStrip
		Me._sbPositivePay_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
		Me._sbPositivePay_Panel2 = New System.Windows.Forms.ToolStripProgressBar
		Me._sbPositivePay_Panel3 = New System.Windows.Forms.ToolStripStatusLabel
		Me._sbPositivePay_Panel4 = New System.Windows.Forms.ToolStripStatusLabel
		Me._sbPositivePay_Panel5 = New System.Windows.Forms.ToolStripStatusLabel
		Me._sbPositivePay_Panel6 = New System.Windows.Forms.ToolStripStatusLabel
		Me._sbPositivePay_Panel7 = New System.Windows.Forms.ToolStripStatusLabel
		Me.fraPositivePay = New System.Windows.Forms.GroupBox
		Me.lblBankNote = New System.Windows.Forms.Label
		Me.rtfBankNote = New System.Windows.Forms.RichTextBox
		Me.cboOther = New System.Windows.Forms.ComboBox
		Me.txtOther = New System.Windows.Forms.TextBox
		Me.rtbView = New System.Windows.Forms.RichTextBox
		Me.cmdDestinationFile = New System.Windows.Forms.Button
		Me.cmdSourceFile = New System.Windows.Forms.Button
		Me.txtDestinationFile = New System.Windows.Forms.TextBox
		Me.txtSourceFile = New System.Windows.Forms.TextBox
		Me.cboBank = New System.Windows.Forms.ComboBox
		Me.txtSourceFolder = New System.Windows.Forms.TextBox
		Me.txtDestinationFolder = New System.Windows.Forms.TextBox
		Me.cmdSourceFolder = New System.Windows.Forms.Button
		Me.cmdDestinationFolder = New System.Windows.Forms.Button
		Me.lblDestinationFile = New System.Windows.Forms.Label
		Me.lblSourceFile = New System.Windows.Forms.Label
		Me.lblBank = New System.Windows.Forms.Label
		Me.lblSourceFolder = New System.Windows.Forms.Label
		Me.lblDestinationFolder = New System.Windows.Forms.Label
		Me.lblOther = New System.Windows.Forms.Label
		Me.lblCopyright = New System.Windows.Forms.Label
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSetup = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHelpPositivePay = New System.Windows.Forms.ToolStripMenuItem
		Me.Sep = New System.Windows.Forms.ToolStripSeparator
		Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
		Me.ToolStripContainer2 = New System.Windows.Forms.ToolStripContainer
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.sbPositivePay.SuspendLayout()
		Me.fraPositivePay.SuspendLayout()
		Me.MainMenu1.SuspendLayout()
		Me.ToolStripContainer1.ContentPanel.SuspendLayout()
		Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
		Me.ToolStripContainer1.SuspendLayout()
		Me.ToolStripContainer2.BottomToolStripPanel.SuspendLayout()
		Me.ToolStripContainer2.ContentPanel.SuspendLayout()
		Me.ToolStripContainer2.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdConfigureCancel
		'
		Me.cmdConfigureCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdConfigureCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdConfigureCancel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdConfigureCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdConfigureCancel.Location = New System.Drawing.Point(578, 431)
		Me.cmdConfigureCancel.Name = "cmdConfigureCancel"
		Me.cmdConfigureCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdConfigureCancel.Size = New System.Drawing.Size(57, 25)
		Me.cmdConfigureCancel.TabIndex = 13
		Me.cmdConfigureCancel.Text = My.Resources.Resources.Cancel
		Me.ToolTip1.SetToolTip(Me.cmdConfigureCancel, My.Resources.Resources.cmdConfigureCancelToolTip)
		Me.cmdConfigureCancel.UseVisualStyleBackColor = False
		'
		'cmdConfigureOK
		'
		Me.cmdConfigureOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdConfigureOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdConfigureOK.Enabled = False
		Me.cmdConfigureOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdConfigureOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdConfigureOK.Location = New System.Drawing.Point(470, 431)
		Me.cmdConfigureOK.Name = "cmdConfigureOK"
		Me.cmdConfigureOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdConfigureOK.Size = New System.Drawing.Size(65, 25)
		Me.cmdConfigureOK.TabIndex = 12
		Me.cmdConfigureOK.Text = My.Resources.Resources.OK2
		Me.ToolTip1.SetToolTip(Me.cmdConfigureOK, My.Resources.Resources.cmdConfigureOKToolTip)
		Me.cmdConfigureOK.UseVisualStyleBackColor = False
		'
		'cmdView
		'
		Me.cmdView.BackColor = System.Drawing.SystemColors.Control
		Me.cmdView.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdView.Enabled = False
		Me.cmdView.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdView.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdView.Location = New System.Drawing.Point(360, 431)
		Me.cmdView.Name = "cmdView"
		Me.cmdView.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdView.Size = New System.Drawing.Size(65, 25)
		Me.cmdView.TabIndex = 11
		Me.cmdView.Text = My.Resources.Resources.View
		Me.ToolTip1.SetToolTip(Me.cmdView, My.Resources.Resources.cmdViewToolTip)
		Me.cmdView.UseVisualStyleBackColor = False
		'
		'cmdConvert
		'
		Me.cmdConvert.BackColor = System.Drawing.SystemColors.Control
		Me.cmdConvert.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdConvert.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdConvert.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdConvert.Location = New System.Drawing.Point(470, 458)
		Me.cmdConvert.Name = "cmdConvert"
		Me.cmdConvert.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdConvert.Size = New System.Drawing.Size(65, 25)
		Me.cmdConvert.TabIndex = 14
		Me.cmdConvert.Text = My.Resources.Resources.sConvert
		Me.ToolTip1.SetToolTip(Me.cmdConvert, My.Resources.Resources.cmdConvertToolTip)
		Me.cmdConvert.UseVisualStyleBackColor = False
		'
		'cmdQuit
		'
		Me.cmdQuit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdQuit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdQuit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdQuit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdQuit.Location = New System.Drawing.Point(578, 442)
		Me.cmdQuit.Name = "cmdQuit"
		Me.cmdQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdQuit.Size = New System.Drawing.Size(57, 25)
		Me.cmdQuit.TabIndex = 15
		Me.cmdQuit.Text = My.Resources.Resources.Quit
		Me.ToolTip1.SetToolTip(Me.cmdQuit, My.Resources.Resources.cmdQuitToolTip)
		Me.cmdQuit.UseVisualStyleBackColor = False
		'
		'cmdConvertCancel
		'
		Me.cmdConvertCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdConvertCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdConvertCancel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdConvertCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdConvertCancel.Location = New System.Drawing.Point(470, 441)
		Me.cmdConvertCancel.Name = "cmdConvertCancel"
		Me.cmdConvertCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdConvertCancel.Size = New System.Drawing.Size(65, 25)
		Me.cmdConvertCancel.TabIndex = 22
		Me.cmdConvertCancel.Text = My.Resources.Resources.Cancel
		Me.ToolTip1.SetToolTip(Me.cmdConvertCancel, My.Resources.Resources.cmdConvertToolTip)
		Me.cmdConvertCancel.UseVisualStyleBackColor = False
		Me.cmdConvertCancel.Visible = False
		'
		'sbPositivePay
		'
		Me.sbPositivePay.BackColor = System.Drawing.SystemColors.Control
		Me.sbPositivePay.Dock = System.Windows.Forms.DockStyle.None
		Me.sbPositivePay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.sbPositivePay.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
		Me.sbPositivePay.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.sbPositivePay.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._sbPositivePay_Panel1, Me._sbPositivePay_Panel2, Me._sbPositivePay_Panel3, Me._sbPositivePay_Panel4, Me._sbPositivePay_Panel5, Me._sbPositivePay_Panel6, Me._sbPositivePay_Panel7})
		Me.sbPositivePay.Location = New System.Drawing.Point(0, 0)
		Me.sbPositivePay.Name = "sbPositivePay"
		Me.sbPositivePay.Size = New System.Drawing.Size(685, 23)
		Me.sbPositivePay.TabIndex = 25
		'
		'_sbPositivePay_Panel1
		'
		Me._sbPositivePay_Panel1.AutoSize = False
		Me._sbPositivePay_Panel1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me._sbPositivePay_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
		Me._sbPositivePay_Panel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me._sbPositivePay_Panel1.Margin = New System.Windows.Forms.Padding(0)
		Me._sbPositivePay_Panel1.Name = "_sbPositivePay_Panel1"
		Me._sbPositivePay_Panel1.Size = New System.Drawing.Size(323, 23)
		Me._sbPositivePay_Panel1.Spring = True
		Me._sbPositivePay_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'_sbPositivePay_Panel2
		'
		Me._sbPositivePay_Panel2.Name = "_sbPositivePay_Panel2"
		Me._sbPositivePay_Panel2.Size = New System.Drawing.Size(100, 17)
		Me._sbPositivePay_Panel2.Step = 1
		Me._sbPositivePay_Panel2.Style = System.Windows.Forms.ProgressBarStyle.Continuous
		'
		'_sbPositivePay_Panel3
		'
		Me._sbPositivePay_Panel3.AccessibleRole = System.Windows.Forms.AccessibleRole.StatusBar
		Me._sbPositivePay_Panel3.AutoSize = False
		Me._sbPositivePay_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
		Me._sbPositivePay_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
		Me._sbPositivePay_Panel3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me._sbPositivePay_Panel3.Enabled = False
		Me._sbPositivePay_Panel3.Margin = New System.Windows.Forms.Padding(0)
		Me._sbPositivePay_Panel3.Name = "_sbPositivePay_Panel3"
		Me._sbPositivePay_Panel3.Size = New System.Drawing.Size(35, 23)
		Me._sbPositivePay_Panel3.Text = My.Resources.Resources.CAPS
		'
		'_sbPositivePay_Panel4
		'
		Me._sbPositivePay_Panel4.AutoSize = False
		Me._sbPositivePay_Panel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
		Me._sbPositivePay_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
		Me._sbPositivePay_Panel4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me._sbPositivePay_Panel4.Enabled = False
		Me._sbPositivePay_Panel4.Margin = New System.Windows.Forms.Padding(0)
		Me._sbPositivePay_Panel4.Name = "_sbPositivePay_Panel4"
		Me._sbPositivePay_Panel4.Size = New System.Drawing.Size(34, 23)
		Me._sbPositivePay_Panel4.Text = My.Resources.Resources.NUM
		'
		'_sbPositivePay_Panel5
		'
		Me._sbPositivePay_Panel5.AutoSize = False
		Me._sbPositivePay_Panel5.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
		Me._sbPositivePay_Panel5.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
		Me._sbPositivePay_Panel5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me._sbPositivePay_Panel5.Enabled = False
		Me._sbPositivePay_Panel5.Margin = New System.Windows.Forms.Padding(0)
		Me._sbPositivePay_Panel5.Name = "_sbPositivePay_Panel5"
		Me._sbPositivePay_Panel5.Size = New System.Drawing.Size(34, 23)
		Me._sbPositivePay_Panel5.Text = My.Resources.Resources.INS
		'
		'_sbPositivePay_Panel6
		'
		Me._sbPositivePay_Panel6.AutoSize = False
		Me._sbPositivePay_Panel6.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
		Me._sbPositivePay_Panel6.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
		Me._sbPositivePay_Panel6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me._sbPositivePay_Panel6.Margin = New System.Windows.Forms.Padding(0)
		Me._sbPositivePay_Panel6.Name = "_sbPositivePay_Panel6"
		Me._sbPositivePay_Panel6.Size = New System.Drawing.Size(74, 23)
		Me._sbPositivePay_Panel6.Text = My.Resources.Resources.sDate
		'
		'_sbPositivePay_Panel7
		'
		Me._sbPositivePay_Panel7.AutoSize = False
		Me._sbPositivePay_Panel7.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me._sbPositivePay_Panel7.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
		Me._sbPositivePay_Panel7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me._sbPositivePay_Panel7.Margin = New System.Windows.Forms.Padding(0)
		Me._sbPositivePay_Panel7.Name = "_sbPositivePay_Panel7"
		Me._sbPositivePay_Panel7.Size = New System.Drawing.Size(68, 23)
		Me._sbPositivePay_Panel7.Text = My.Resources.Resources.sTime
		'
		'fraPositivePay
		'
		Me.fraPositivePay.BackColor = System.Drawing.SystemColors.Control
		Me.fraPositivePay.Controls.Add(Me.lblBankNote)
		Me.fraPositivePay.Controls.Add(Me.rtfBankNote)
		Me.fraPositivePay.Controls.Add(Me.cboOther)
		Me.fraPositivePay.Controls.Add(Me.txtOther)
		Me.fraPositivePay.Controls.Add(Me.rtbView)
		Me.fraPositivePay.Controls.Add(Me.cmdDestinationFile)
		Me.fraPositivePay.Controls.Add(Me.cmdSourceFile)
		Me.fraPositivePay.Controls.Add(Me.txtDestinationFile)
		Me.fraPositivePay.Controls.Add(Me.txtSourceFile)
		Me.fraPositivePay.Controls.Add(Me.cboBank)
		Me.fraPositivePay.Controls.Add(Me.txtSourceFolder)
		Me.fraPositivePay.Controls.Add(Me.txtDestinationFolder)
		Me.fraPositivePay.Controls.Add(Me.cmdSourceFolder)
		Me.fraPositivePay.Controls.Add(Me.cmdDestinationFolder)
		Me.fraPositivePay.Controls.Add(Me.lblDestinationFile)
		Me.fraPositivePay.Controls.Add(Me.lblSourceFile)
		Me.fraPositivePay.Controls.Add(Me.lblBank)
		Me.fraPositivePay.Controls.Add(Me.lblSourceFolder)
		Me.fraPositivePay.Controls.Add(Me.lblDestinationFolder)
		Me.fraPositivePay.Controls.Add(Me.lblOther)
		Me.fraPositivePay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPositivePay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPositivePay.Location = New System.Drawing.Point(2, 0)
		Me.fraPositivePay.Name = "fraPositivePay"
		Me.fraPositivePay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPositivePay.Size = New System.Drawing.Size(648, 425)
		Me.fraPositivePay.TabIndex = 0
		Me.fraPositivePay.TabStop = False
		'
		'lblBankNote
		'
		Me.lblBankNote.BackColor = System.Drawing.SystemColors.Control
		Me.lblBankNote.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBankNote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBankNote.ForeColor = System.Drawing.Color.Blue
		Me.lblBankNote.ImageAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblBankNote.Location = New System.Drawing.Point(138, 211)
		Me.lblBankNote.Name = "lblBankNote"
		Me.lblBankNote.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBankNote.Size = New System.Drawing.Size(438, 58)
		Me.lblBankNote.TabIndex = 27
		'
		'rtfBankNote
		'
		Me.rtfBankNote.Location = New System.Drawing.Point(403, 272)
		Me.rtfBankNote.Name = "rtfBankNote"
		Me.rtfBankNote.Size = New System.Drawing.Size(215, 61)
		Me.rtfBankNote.TabIndex = 26
		Me.rtfBankNote.Text = ""
		Me.rtfBankNote.Visible = False
		'
		'cboOther
		'
		Me.cboOther.BackColor = System.Drawing.SystemColors.Window
		Me.cboOther.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboOther.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboOther.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboOther.Location = New System.Drawing.Point(141, 117)
		Me.cboOther.Name = "cboOther"
		Me.cboOther.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboOther.Size = New System.Drawing.Size(49, 25)
		Me.cboOther.TabIndex = 6
		Me.cboOther.Visible = False
		'
		'txtOther
		'
		Me.txtOther.AcceptsReturn = True
		Me.txtOther.BackColor = System.Drawing.SystemColors.Window
		Me.txtOther.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOther.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOther.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOther.Location = New System.Drawing.Point(141, 116)
		Me.txtOther.MaxLength = 10
		Me.txtOther.Name = "txtOther"
		Me.txtOther.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOther.Size = New System.Drawing.Size(85, 24)
		Me.txtOther.TabIndex = 25
		'
		'rtbView
		'
		Me.rtbView.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rtbView.Location = New System.Drawing.Point(8, 272)
		Me.rtbView.Name = "rtbView"
		Me.rtbView.Size = New System.Drawing.Size(169, 121)
		Me.rtbView.TabIndex = 24
		Me.rtbView.TabStop = False
		Me.rtbView.Text = ""
		Me.rtbView.Visible = False
		Me.rtbView.WordWrap = False
		'
		'cmdDestinationFile
		'
		Me.cmdDestinationFile.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDestinationFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDestinationFile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDestinationFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDestinationFile.Location = New System.Drawing.Point(582, 184)
		Me.cmdDestinationFile.Name = "cmdDestinationFile"
		Me.cmdDestinationFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDestinationFile.Size = New System.Drawing.Size(29, 21)
		Me.cmdDestinationFile.TabIndex = 10
		Me.cmdDestinationFile.Text = My.Resources.Resources.ellipeses
		Me.cmdDestinationFile.UseVisualStyleBackColor = False
		'
		'cmdSourceFile
		'
		Me.cmdSourceFile.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSourceFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSourceFile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSourceFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSourceFile.Location = New System.Drawing.Point(582, 152)
		Me.cmdSourceFile.Name = "cmdSourceFile"
		Me.cmdSourceFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSourceFile.Size = New System.Drawing.Size(29, 21)
		Me.cmdSourceFile.TabIndex = 8
		Me.cmdSourceFile.Text = My.Resources.Resources.ellipeses
		Me.cmdSourceFile.UseVisualStyleBackColor = False
		'
		'txtDestinationFile
		'
		Me.txtDestinationFile.AcceptsReturn = True
		Me.txtDestinationFile.BackColor = System.Drawing.SystemColors.Window
		Me.txtDestinationFile.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDestinationFile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDestinationFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDestinationFile.Location = New System.Drawing.Point(141, 184)
		Me.txtDestinationFile.MaxLength = 0
		Me.txtDestinationFile.Name = "txtDestinationFile"
		Me.txtDestinationFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDestinationFile.Size = New System.Drawing.Size(435, 24)
		Me.txtDestinationFile.TabIndex = 9
		'
		'txtSourceFile
		'
		Me.txtSourceFile.AcceptsReturn = True
		Me.txtSourceFile.BackColor = System.Drawing.SystemColors.Window
		Me.txtSourceFile.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSourceFile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSourceFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSourceFile.Location = New System.Drawing.Point(141, 152)
		Me.txtSourceFile.MaxLength = 0
		Me.txtSourceFile.Name = "txtSourceFile"
		Me.txtSourceFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSourceFile.Size = New System.Drawing.Size(435, 24)
		Me.txtSourceFile.TabIndex = 7
		'
		'cboBank
		'
		Me.cboBank.BackColor = System.Drawing.SystemColors.Window
		Me.cboBank.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBank.Font = New System.Drawing.Font("Verdana", 8.25!)
		Me.cboBank.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBank.Location = New System.Drawing.Point(141, 84)
		Me.cboBank.Name = "cboBank"
		Me.cboBank.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBank.Size = New System.Drawing.Size(435, 25)
		Me.cboBank.TabIndex = 5
		Me.cboBank.Visible = False
		'
		'txtSourceFolder
		'
		Me.txtSourceFolder.AcceptsReturn = True
		Me.txtSourceFolder.BackColor = System.Drawing.SystemColors.Window
		Me.txtSourceFolder.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSourceFolder.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSourceFolder.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSourceFolder.Location = New System.Drawing.Point(141, 21)
		Me.txtSourceFolder.MaxLength = 0
		Me.txtSourceFolder.Name = "txtSourceFolder"
		Me.txtSourceFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSourceFolder.Size = New System.Drawing.Size(435, 24)
		Me.txtSourceFolder.TabIndex = 1
		Me.txtSourceFolder.Visible = False
		'
		'txtDestinationFolder
		'
		Me.txtDestinationFolder.AcceptsReturn = True
		Me.txtDestinationFolder.BackColor = System.Drawing.SystemColors.Window
		Me.txtDestinationFolder.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDestinationFolder.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDestinationFolder.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDestinationFolder.Location = New System.Drawing.Point(141, 53)
		Me.txtDestinationFolder.MaxLength = 0
		Me.txtDestinationFolder.Name = "txtDestinationFolder"
		Me.txtDestinationFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDestinationFolder.Size = New System.Drawing.Size(435, 24)
		Me.txtDestinationFolder.TabIndex = 3
		Me.txtDestinationFolder.Visible = False
		'
		'cmdSourceFolder
		'
		Me.cmdSourceFolder.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSourceFolder.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSourceFolder.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSourceFolder.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSourceFolder.Location = New System.Drawing.Point(582, 20)
		Me.cmdSourceFolder.Name = "cmdSourceFolder"
		Me.cmdSourceFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSourceFolder.Size = New System.Drawing.Size(31, 21)
		Me.cmdSourceFolder.TabIndex = 2
		Me.cmdSourceFolder.Text = My.Resources.Resources.ellipeses
		Me.cmdSourceFolder.UseVisualStyleBackColor = False
		Me.cmdSourceFolder.Visible = False
		'
		'cmdDestinationFolder
		'
		Me.cmdDestinationFolder.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDestinationFolder.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDestinationFolder.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDestinationFolder.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDestinationFolder.Location = New System.Drawing.Point(582, 52)
		Me.cmdDestinationFolder.Name = "cmdDestinationFolder"
		Me.cmdDestinationFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDestinationFolder.Size = New System.Drawing.Size(31, 21)
		Me.cmdDestinationFolder.TabIndex = 4
		Me.cmdDestinationFolder.Text = My.Resources.Resources.ellipeses
		Me.cmdDestinationFolder.UseVisualStyleBackColor = False
		Me.cmdDestinationFolder.Visible = False
		'
		'lblDestinationFile
		'
		Me.lblDestinationFile.BackColor = System.Drawing.SystemColors.Control
		Me.lblDestinationFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDestinationFile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDestinationFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDestinationFile.Location = New System.Drawing.Point(30, 186)
		Me.lblDestinationFile.Name = "lblDestinationFile"
		Me.lblDestinationFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDestinationFile.Size = New System.Drawing.Size(113, 17)
		Me.lblDestinationFile.TabIndex = 23
		Me.lblDestinationFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblSourceFile
		'
		Me.lblSourceFile.BackColor = System.Drawing.SystemColors.Control
		Me.lblSourceFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSourceFile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSourceFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSourceFile.Location = New System.Drawing.Point(46, 154)
		Me.lblSourceFile.Name = "lblSourceFile"
		Me.lblSourceFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSourceFile.Size = New System.Drawing.Size(97, 17)
		Me.lblSourceFile.TabIndex = 22
		Me.lblSourceFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblBank
		'
		Me.lblBank.BackColor = System.Drawing.SystemColors.Control
		Me.lblBank.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBank.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBank.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBank.Location = New System.Drawing.Point(99, 88)
		Me.lblBank.Name = "lblBank"
		Me.lblBank.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBank.Size = New System.Drawing.Size(477, 22)
		Me.lblBank.TabIndex = 18
		'
		'lblSourceFolder
		'
		Me.lblSourceFolder.BackColor = System.Drawing.SystemColors.Control
		Me.lblSourceFolder.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSourceFolder.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSourceFolder.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSourceFolder.Location = New System.Drawing.Point(48, 24)
		Me.lblSourceFolder.Name = "lblSourceFolder"
		Me.lblSourceFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSourceFolder.Size = New System.Drawing.Size(555, 17)
		Me.lblSourceFolder.TabIndex = 17
		'
		'lblDestinationFolder
		'
		Me.lblDestinationFolder.BackColor = System.Drawing.SystemColors.Control
		Me.lblDestinationFolder.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDestinationFolder.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDestinationFolder.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDestinationFolder.Location = New System.Drawing.Point(24, 56)
		Me.lblDestinationFolder.Name = "lblDestinationFolder"
		Me.lblDestinationFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDestinationFolder.Size = New System.Drawing.Size(579, 17)
		Me.lblDestinationFolder.TabIndex = 16
		'
		'lblOther
		'
		Me.lblOther.BackColor = System.Drawing.SystemColors.Control
		Me.lblOther.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblOther.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblOther.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOther.Location = New System.Drawing.Point(36, 120)
		Me.lblOther.Name = "lblOther"
		Me.lblOther.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblOther.Size = New System.Drawing.Size(302, 17)
		Me.lblOther.TabIndex = 19
		Me.lblOther.Visible = False
		'
		'lblCopyright
		'
		Me.lblCopyright.AutoSize = True
		Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
		Me.lblCopyright.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCopyright.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCopyright.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.lblCopyright.Location = New System.Drawing.Point(10, 440)
		Me.lblCopyright.Name = "lblCopyright"
		Me.lblCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCopyright.Size = New System.Drawing.Size(0, 16)
		Me.lblCopyright.TabIndex = 21
		'
		'MainMenu1
		'
		Me.MainMenu1.Dock = System.Windows.Forms.DockStyle.None
		Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuSetup, Me.mnuHelp})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(685, 28)
		Me.MainMenu1.TabIndex = 27
		'
		'mnuFile
		'
		Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuClose})
		Me.mnuFile.Name = "mnuFile"
		Me.mnuFile.Size = New System.Drawing.Size(44, 24)
		Me.mnuFile.Text = My.Resources.Resources.sFile
		'
		'mnuClose
		'
		Me.mnuClose.Name = "mnuClose"
		Me.mnuClose.Size = New System.Drawing.Size(108, 26)
		Me.mnuClose.Text = My.Resources.Resources.sExit
		'
		'mnuSetup
		'
		Me.mnuSetup.Name = "mnuSetup"
		Me.mnuSetup.Size = New System.Drawing.Size(59, 24)
		Me.mnuSetup.Text = My.Resources.Resources.sSetup
		'
		'mnuHelp
		'
		Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpPositivePay, Me.Sep, Me.mnuHelpAbout})
		Me.mnuHelp.Name = "mnuHelp"
		Me.mnuHelp.Size = New System.Drawing.Size(53, 24)
		Me.mnuHelp.Text = My.Resources.Resources.sHelp
		'
		'mnuHelpPositivePay
		'
		Me.mnuHelpPositivePay.Name = "mnuHelpPositivePay"
		Me.mnuHelpPositivePay.Size = New System.Drawing.Size(205, 26)
		Me.mnuHelpPositivePay.Text = My.Resources.Resources.sContents
		'
		'Sep
		'
		Me.Sep.Name = "Sep"
		Me.Sep.Size = New System.Drawing.Size(202, 6)
		'
		'mnuHelpAbout
		'
		Me.mnuHelpAbout.Name = "mnuHelpAbout"
		Me.mnuHelpAbout.Size = New System.Drawing.Size(205, 26)
		Me.mnuHelpAbout.Text = My.Resources.Resources.mnuHelpAboutText
		'
		'ToolStripContainer1
		'
		'
		'ToolStripContainer1.ContentPanel
		'
		Me.ToolStripContainer1.ContentPanel.AutoScroll = True
		Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.cmdConvertCancel)
		Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.cmdConfigureCancel)
		Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.cmdConfigureOK)
		Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.cmdView)
		Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.cmdConvert)
		Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.cmdQuit)
		Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.fraPositivePay)
		Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.lblCopyright)
		Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(685, 436)
		Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
		Me.ToolStripContainer1.Name = "ToolStripContainer1"
		Me.ToolStripContainer1.Size = New System.Drawing.Size(685, 464)
		Me.ToolStripContainer1.TabIndex = 28
		'
		'ToolStripContainer1.TopToolStripPanel
		'
		Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MainMenu1)
		'
		'ToolStripContainer2
		'
		'
		'ToolStripContainer2.BottomToolStripPanel
		'
		Me.ToolStripContainer2.BottomToolStripPanel.Controls.Add(Me.sbPositivePay)
		'
		'ToolStripContainer2.ContentPanel
		'
		Me.ToolStripContainer2.ContentPanel.AutoScroll = True
		Me.ToolStripContainer2.ContentPanel.Controls.Add(Me.ToolStripContainer1)
		Me.ToolStripContainer2.ContentPanel.Size = New System.Drawing.Size(685, 464)
		Me.ToolStripContainer2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ToolStripContainer2.Location = New System.Drawing.Point(0, 0)
		Me.ToolStripContainer2.Name = "ToolStripContainer2"
		Me.ToolStripContainer2.Size = New System.Drawing.Size(685, 512)
		Me.ToolStripContainer2.TabIndex = 29
		'
		'Timer1
		'
		Me.Timer1.Enabled = True
		Me.Timer1.Interval = 1000
		'
		'frmMain
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(685, 512)
		Me.Controls.Add(Me.ToolStripContainer2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(11, 30)
		Me.Name = "frmMain"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.sbPositivePay.ResumeLayout(False)
		Me.sbPositivePay.PerformLayout()
		Me.fraPositivePay.ResumeLayout(False)
		Me.fraPositivePay.PerformLayout()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
		Me.ToolStripContainer1.ContentPanel.PerformLayout()
		Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
		Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
		Me.ToolStripContainer1.ResumeLayout(False)
		Me.ToolStripContainer1.PerformLayout()
		Me.ToolStripContainer2.BottomToolStripPanel.ResumeLayout(False)
		Me.ToolStripContainer2.BottomToolStripPanel.PerformLayout()
		Me.ToolStripContainer2.ContentPanel.ResumeLayout(False)
		Me.ToolStripContainer2.ResumeLayout(False)
		Me.ToolStripContainer2.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
	Friend WithEvents ToolStripContainer2 As System.Windows.Forms.ToolStripContainer
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents _sbPositivePay_Panel2 As System.Windows.Forms.ToolStripProgressBar
	Public WithEvents cmdConvertCancel As System.Windows.Forms.Button
	Public WithEvents txtOther As System.Windows.Forms.TextBox
	Friend WithEvents rtfBankNote As System.Windows.Forms.RichTextBox
	Public WithEvents lblBankNote As System.Windows.Forms.Label
#End Region
End Class

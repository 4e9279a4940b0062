<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form1
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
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
	Public WithEvents txtRev As System.Windows.Forms.TextBox
	Public WithEvents txtError As System.Windows.Forms.TextBox
	Public WithEvents cmdRead As System.Windows.Forms.Button
	Public WithEvents frmResults As System.Windows.Forms.GroupBox
	Public WithEvents ckLF As System.Windows.Forms.CheckBox
	Public WithEvents ckCR As System.Windows.Forms.CheckBox
	Public WithEvents frmTerm As System.Windows.Forms.GroupBox
	Public WithEvents cmdSend As System.Windows.Forms.Button
	Public WithEvents frmCMD As System.Windows.Forms.GroupBox
	Public WithEvents cmdFindLstn As System.Windows.Forms.Button
	Public WithEvents cmdCLS As System.Windows.Forms.Button
	Public WithEvents cmdRST As System.Windows.Forms.Button
	Public WithEvents frm488_2 As System.Windows.Forms.GroupBox
	Public WithEvents cmdSpoll As System.Windows.Forms.Button
	Public WithEvents cmdDevClr As System.Windows.Forms.Button
	Public WithEvents cmdIFC As System.Windows.Forms.Button
	Public WithEvents frm488_1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdSet As System.Windows.Forms.Button
	Public WithEvents txtAddr As System.Windows.Forms.TextBox
	Public WithEvents frmAddr As System.Windows.Forms.GroupBox
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdInitialize As System.Windows.Forms.Button
	Public WithEvents DorroTo As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.ckAuto = New System.Windows.Forms.CheckBox
		Me.cmdRead = New System.Windows.Forms.Button
		Me.ckLF = New System.Windows.Forms.CheckBox
		Me.ckCR = New System.Windows.Forms.CheckBox
		Me.cmdSend = New System.Windows.Forms.Button
		Me.cmdFindLstn = New System.Windows.Forms.Button
		Me.cmdCLS = New System.Windows.Forms.Button
		Me.cmdRST = New System.Windows.Forms.Button
		Me.cmdTrig = New System.Windows.Forms.Button
		Me.cmdSpoll = New System.Windows.Forms.Button
		Me.cmdDevClr = New System.Windows.Forms.Button
		Me.cmdIFC = New System.Windows.Forms.Button
		Me.cmdSet = New System.Windows.Forms.Button
		Me.cmdExit = New System.Windows.Forms.Button
		Me.cmdInitialize = New System.Windows.Forms.Button
		Me.cmdCloseFile = New System.Windows.Forms.Button
		Me.cmdWrtData = New System.Windows.Forms.Button
		Me.cmdOpenFile = New System.Windows.Forms.Button
		Me.txtFileName = New System.Windows.Forms.TextBox
		Me.ckSendCmd = New System.Windows.Forms.CheckBox
		Me.txtTimeDelay = New System.Windows.Forms.TextBox
		Me.cmdStopRecord = New System.Windows.Forms.Button
		Me.cmdStartRecord = New System.Windows.Forms.Button
		Me.txtRev = New System.Windows.Forms.TextBox
		Me.txtError = New System.Windows.Forms.TextBox
		Me.frmResults = New System.Windows.Forms.GroupBox
		Me.txtResults = New System.Windows.Forms.TextBox
		Me.frmTerm = New System.Windows.Forms.GroupBox
		Me.frmCMD = New System.Windows.Forms.GroupBox
		Me.combCmd = New System.Windows.Forms.ComboBox
		Me.frm488_2 = New System.Windows.Forms.GroupBox
		Me.frm488_1 = New System.Windows.Forms.GroupBox
		Me.frmAddr = New System.Windows.Forms.GroupBox
		Me.txtAddr = New System.Windows.Forms.TextBox
		Me.DorroTo = New System.Windows.Forms.PictureBox
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
		Me.frmFileCntls = New System.Windows.Forms.GroupBox
		Me.txtRecordCnt = New System.Windows.Forms.TextBox
		Me.lblDelay = New System.Windows.Forms.Label
		Me.lblFilename = New System.Windows.Forms.Label
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.TextBox1 = New System.Windows.Forms.TextBox
		Me.frmResults.SuspendLayout()
		Me.frmTerm.SuspendLayout()
		Me.frmCMD.SuspendLayout()
		Me.frm488_2.SuspendLayout()
		Me.frm488_1.SuspendLayout()
		Me.frmAddr.SuspendLayout()
		CType(Me.DorroTo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frmFileCntls.SuspendLayout()
		Me.SuspendLayout()
		'
		'ckAuto
		'
		Me.ckAuto.AccessibleName = "ckAutoQuery"
		Me.ckAuto.AutoSize = True
		Me.ckAuto.Location = New System.Drawing.Point(16, 24)
		Me.ckAuto.Name = "ckAuto"
		Me.ckAuto.Size = New System.Drawing.Size(82, 18)
		Me.ckAuto.TabIndex = 17
		Me.ckAuto.Text = "Auto Query"
		Me.ToolTip1.SetToolTip(Me.ckAuto, "Enables queries with a '?' to be automatically read")
		Me.ckAuto.UseVisualStyleBackColor = True
		'
		'cmdRead
		'
		Me.cmdRead.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRead.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRead.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRead.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRead.Location = New System.Drawing.Point(200, 17)
		Me.cmdRead.Name = "cmdRead"
		Me.cmdRead.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRead.Size = New System.Drawing.Size(169, 25)
		Me.cmdRead.TabIndex = 16
		Me.cmdRead.Text = "Read Device Response"
		Me.ToolTip1.SetToolTip(Me.cmdRead, "Reads the devide response message")
		Me.cmdRead.UseVisualStyleBackColor = False
		'
		'ckLF
		'
		Me.ckLF.BackColor = System.Drawing.SystemColors.Control
		Me.ckLF.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckLF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckLF.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckLF.Location = New System.Drawing.Point(120, 32)
		Me.ckLF.Name = "ckLF"
		Me.ckLF.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckLF.Size = New System.Drawing.Size(41, 17)
		Me.ckLF.TabIndex = 19
		Me.ckLF.Text = "LF"
		Me.ToolTip1.SetToolTip(Me.ckLF, "Adds a line feed to the output command")
		Me.ckLF.UseVisualStyleBackColor = False
		'
		'ckCR
		'
		Me.ckCR.BackColor = System.Drawing.SystemColors.Control
		Me.ckCR.Cursor = System.Windows.Forms.Cursors.Default
		Me.ckCR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ckCR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ckCR.Location = New System.Drawing.Point(16, 24)
		Me.ckCR.Name = "ckCR"
		Me.ckCR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ckCR.Size = New System.Drawing.Size(49, 25)
		Me.ckCR.TabIndex = 18
		Me.ckCR.Text = "CR"
		Me.ToolTip1.SetToolTip(Me.ckCR, "Adds a carriage return to the output string")
		Me.ckCR.UseVisualStyleBackColor = False
		'
		'cmdSend
		'
		Me.cmdSend.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSend.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSend.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSend.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSend.Location = New System.Drawing.Point(320, 24)
		Me.cmdSend.Name = "cmdSend"
		Me.cmdSend.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSend.Size = New System.Drawing.Size(49, 25)
		Me.cmdSend.TabIndex = 12
		Me.cmdSend.Text = "Send"
		Me.ToolTip1.SetToolTip(Me.cmdSend, "Sends teh command to the device and reads a query response of Auto Query is chec" & _
		"ked.")
		Me.cmdSend.UseVisualStyleBackColor = False
		'
		'cmdFindLstn
		'
		Me.cmdFindLstn.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFindLstn.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFindLstn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdFindLstn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFindLstn.Location = New System.Drawing.Point(10, 24)
		Me.cmdFindLstn.Name = "cmdFindLstn"
		Me.cmdFindLstn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFindLstn.Size = New System.Drawing.Size(77, 25)
		Me.cmdFindLstn.TabIndex = 22
		Me.cmdFindLstn.Text = "FindLstn"
		Me.ToolTip1.SetToolTip(Me.cmdFindLstn, "Performs the 488.2 FindListen protocol and sets the form to the first device foun" & _
		"d")
		Me.cmdFindLstn.UseVisualStyleBackColor = False
		'
		'cmdCLS
		'
		Me.cmdCLS.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCLS.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCLS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCLS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCLS.Location = New System.Drawing.Point(10, 96)
		Me.cmdCLS.Name = "cmdCLS"
		Me.cmdCLS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCLS.Size = New System.Drawing.Size(77, 25)
		Me.cmdCLS.TabIndex = 9
		Me.cmdCLS.Text = "Send  *CLS"
		Me.ToolTip1.SetToolTip(Me.cmdCLS, "Addresses a device to listen and sends it the *CLS command")
		Me.cmdCLS.UseVisualStyleBackColor = False
		'
		'cmdRST
		'
		Me.cmdRST.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRST.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRST.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRST.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRST.Location = New System.Drawing.Point(10, 60)
		Me.cmdRST.Name = "cmdRST"
		Me.cmdRST.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRST.Size = New System.Drawing.Size(77, 25)
		Me.cmdRST.TabIndex = 8
		Me.cmdRST.Text = "Send *RST"
		Me.ToolTip1.SetToolTip(Me.cmdRST, "Addresses a device to listen and send it the *RST command")
		Me.cmdRST.UseVisualStyleBackColor = False
		'
		'cmdTrig
		'
		Me.cmdTrig.Location = New System.Drawing.Point(9, 141)
		Me.cmdTrig.Name = "cmdTrig"
		Me.cmdTrig.Size = New System.Drawing.Size(77, 25)
		Me.cmdTrig.TabIndex = 24
		Me.cmdTrig.Text = "Trigger"
		Me.ToolTip1.SetToolTip(Me.cmdTrig, "Addresses a device to listen and sends it a GPIB GET command")
		Me.cmdTrig.UseVisualStyleBackColor = True
		'
		'cmdSpoll
		'
		Me.cmdSpoll.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSpoll.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSpoll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSpoll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSpoll.Location = New System.Drawing.Point(9, 104)
		Me.cmdSpoll.Name = "cmdSpoll"
		Me.cmdSpoll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSpoll.Size = New System.Drawing.Size(77, 25)
		Me.cmdSpoll.TabIndex = 23
		Me.cmdSpoll.Text = "Serial Poll"
		Me.ToolTip1.SetToolTip(Me.cmdSpoll, "Performs a Serial Poll on the GPIB Device")
		Me.cmdSpoll.UseVisualStyleBackColor = False
		'
		'cmdDevClr
		'
		Me.cmdDevClr.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDevClr.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDevClr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDevClr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDevClr.Location = New System.Drawing.Point(8, 68)
		Me.cmdDevClr.Name = "cmdDevClr"
		Me.cmdDevClr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDevClr.Size = New System.Drawing.Size(77, 25)
		Me.cmdDevClr.TabIndex = 20
		Me.cmdDevClr.Text = "Device Clear"
		Me.ToolTip1.SetToolTip(Me.cmdDevClr, "Addresses a device to listen and sends it a Device Clear command")
		Me.cmdDevClr.UseVisualStyleBackColor = False
		'
		'cmdIFC
		'
		Me.cmdIFC.BackColor = System.Drawing.SystemColors.Control
		Me.cmdIFC.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdIFC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdIFC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdIFC.Location = New System.Drawing.Point(7, 33)
		Me.cmdIFC.Name = "cmdIFC"
		Me.cmdIFC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdIFC.Size = New System.Drawing.Size(77, 25)
		Me.cmdIFC.TabIndex = 7
		Me.cmdIFC.Text = "Send IFC"
		Me.ToolTip1.SetToolTip(Me.cmdIFC, "Sends a GPIB IFC to the GPIB Bus")
		Me.cmdIFC.UseVisualStyleBackColor = False
		'
		'cmdSet
		'
		Me.cmdSet.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSet.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSet.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSet.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSet.Location = New System.Drawing.Point(72, 24)
		Me.cmdSet.Name = "cmdSet"
		Me.cmdSet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSet.Size = New System.Drawing.Size(49, 25)
		Me.cmdSet.TabIndex = 4
		Me.cmdSet.Text = "Set"
		Me.ToolTip1.SetToolTip(Me.cmdSet, "Press Set to enable a manually entered number to be used as the device GPIB addre" & _
		"ss.")
		Me.cmdSet.UseVisualStyleBackColor = False
		'
		'cmdExit
		'
		Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExit.Location = New System.Drawing.Point(504, 432)
		Me.cmdExit.Name = "cmdExit"
		Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExit.Size = New System.Drawing.Size(77, 25)
		Me.cmdExit.TabIndex = 1
		Me.cmdExit.Text = "Exit"
		Me.ToolTip1.SetToolTip(Me.cmdExit, "Ends the program")
		Me.cmdExit.UseVisualStyleBackColor = False
		'
		'cmdInitialize
		'
		Me.cmdInitialize.BackColor = System.Drawing.SystemColors.Control
		Me.cmdInitialize.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdInitialize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdInitialize.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdInitialize.Location = New System.Drawing.Point(64, 40)
		Me.cmdInitialize.Name = "cmdInitialize"
		Me.cmdInitialize.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdInitialize.Size = New System.Drawing.Size(73, 25)
		Me.cmdInitialize.TabIndex = 0
		Me.cmdInitialize.Text = "Initialize"
		Me.ToolTip1.SetToolTip(Me.cmdInitialize, "Initializes the GPIB Controller, runs FindLstn and initializes the Form Controls")
		Me.cmdInitialize.UseVisualStyleBackColor = False
		'
		'cmdCloseFile
		'
		Me.cmdCloseFile.Location = New System.Drawing.Point(211, 24)
		Me.cmdCloseFile.Name = "cmdCloseFile"
		Me.cmdCloseFile.Size = New System.Drawing.Size(76, 25)
		Me.cmdCloseFile.TabIndex = 4
		Me.cmdCloseFile.Text = "Close File"
		Me.ToolTip1.SetToolTip(Me.cmdCloseFile, "Closes the data file")
		Me.cmdCloseFile.UseVisualStyleBackColor = True
		'
		'cmdWrtData
		'
		Me.cmdWrtData.Location = New System.Drawing.Point(290, 23)
		Me.cmdWrtData.Name = "cmdWrtData"
		Me.cmdWrtData.Size = New System.Drawing.Size(77, 25)
		Me.cmdWrtData.TabIndex = 3
		Me.cmdWrtData.Text = "Write Data"
		Me.ToolTip1.SetToolTip(Me.cmdWrtData, "Adds data in the Device Response window to the data file")
		Me.cmdWrtData.UseVisualStyleBackColor = True
		'
		'cmdOpenFile
		'
		Me.cmdOpenFile.Location = New System.Drawing.Point(131, 23)
		Me.cmdOpenFile.Name = "cmdOpenFile"
		Me.cmdOpenFile.Size = New System.Drawing.Size(74, 27)
		Me.cmdOpenFile.TabIndex = 2
		Me.cmdOpenFile.Text = "Open File"
		Me.ToolTip1.SetToolTip(Me.cmdOpenFile, "Creates and Opens data file ")
		Me.cmdOpenFile.UseVisualStyleBackColor = True
		'
		'txtFileName
		'
		Me.txtFileName.Location = New System.Drawing.Point(14, 30)
		Me.txtFileName.Name = "txtFileName"
		Me.txtFileName.Size = New System.Drawing.Size(111, 20)
		Me.txtFileName.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.txtFileName, "Enter file name here")
		'
		'ckSendCmd
		'
		Me.ckSendCmd.AutoSize = True
		Me.ckSendCmd.Location = New System.Drawing.Point(75, 65)
		Me.ckSendCmd.Name = "ckSendCmd"
		Me.ckSendCmd.Size = New System.Drawing.Size(75, 18)
		Me.ckSendCmd.TabIndex = 9
		Me.ckSendCmd.Text = "Send Cmd"
		Me.ToolTip1.SetToolTip(Me.ckSendCmd, "Check to send a comand to teh instrument so it can generate new data")
		Me.ckSendCmd.UseVisualStyleBackColor = True
		'
		'txtTimeDelay
		'
		Me.txtTimeDelay.Location = New System.Drawing.Point(14, 66)
		Me.txtTimeDelay.Name = "txtTimeDelay"
		Me.txtTimeDelay.Size = New System.Drawing.Size(55, 20)
		Me.txtTimeDelay.TabIndex = 7
		Me.ToolTip1.SetToolTip(Me.txtTimeDelay, "Enter time between recordings in ms")
		'
		'cmdStopRecord
		'
		Me.cmdStopRecord.Location = New System.Drawing.Point(328, 61)
		Me.cmdStopRecord.Name = "cmdStopRecord"
		Me.cmdStopRecord.Size = New System.Drawing.Size(39, 25)
		Me.cmdStopRecord.TabIndex = 6
		Me.cmdStopRecord.Text = "Stop"
		Me.ToolTip1.SetToolTip(Me.cmdStopRecord, "Stops the continuous recording")
		Me.cmdStopRecord.UseVisualStyleBackColor = True
		'
		'cmdStartRecord
		'
		Me.cmdStartRecord.Location = New System.Drawing.Point(156, 61)
		Me.cmdStartRecord.Name = "cmdStartRecord"
		Me.cmdStartRecord.Size = New System.Drawing.Size(103, 26)
		Me.cmdStartRecord.TabIndex = 5
		Me.cmdStartRecord.Text = "Start Recording"
		Me.ToolTip1.SetToolTip(Me.cmdStartRecord, "Enables continuous recording")
		Me.cmdStartRecord.UseVisualStyleBackColor = True
		'
		'txtRev
		'
		Me.txtRev.AcceptsReturn = True
		Me.txtRev.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.txtRev.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtRev.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRev.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRev.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRev.Location = New System.Drawing.Point(475, 463)
		Me.txtRev.MaxLength = 0
		Me.txtRev.Name = "txtRev"
		Me.txtRev.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRev.Size = New System.Drawing.Size(137, 13)
		Me.txtRev.TabIndex = 21
		'
		'txtError
		'
		Me.txtError.AcceptsReturn = True
		Me.txtError.BackColor = System.Drawing.SystemColors.Window
		Me.txtError.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtError.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtError.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtError.Location = New System.Drawing.Point(48, 0)
		Me.txtError.MaxLength = 0
		Me.txtError.Name = "txtError"
		Me.txtError.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtError.Size = New System.Drawing.Size(537, 20)
		Me.txtError.TabIndex = 17
		Me.txtError.Visible = False
		'
		'frmResults
		'
		Me.frmResults.BackColor = System.Drawing.SystemColors.Control
		Me.frmResults.Controls.Add(Me.ckAuto)
		Me.frmResults.Controls.Add(Me.cmdRead)
		Me.frmResults.Controls.Add(Me.txtResults)
		Me.frmResults.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmResults.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmResults.Location = New System.Drawing.Point(48, 232)
		Me.frmResults.Name = "frmResults"
		Me.frmResults.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmResults.Size = New System.Drawing.Size(377, 121)
		Me.frmResults.TabIndex = 14
		Me.frmResults.TabStop = False
		Me.frmResults.Text = "Device Response"
		'
		'txtResults
		'
		Me.txtResults.AcceptsReturn = True
		Me.txtResults.BackColor = System.Drawing.SystemColors.Window
		Me.txtResults.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtResults.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtResults.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtResults.Location = New System.Drawing.Point(16, 48)
		Me.txtResults.MaxLength = 0
		Me.txtResults.Multiline = True
		Me.txtResults.Name = "txtResults"
		Me.txtResults.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtResults.Size = New System.Drawing.Size(353, 61)
		Me.txtResults.TabIndex = 15
		'
		'frmTerm
		'
		Me.frmTerm.BackColor = System.Drawing.SystemColors.Control
		Me.frmTerm.Controls.Add(Me.ckLF)
		Me.frmTerm.Controls.Add(Me.ckCR)
		Me.frmTerm.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmTerm.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmTerm.Location = New System.Drawing.Point(48, 88)
		Me.frmTerm.Name = "frmTerm"
		Me.frmTerm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmTerm.Size = New System.Drawing.Size(217, 57)
		Me.frmTerm.TabIndex = 13
		Me.frmTerm.TabStop = False
		Me.frmTerm.Text = "Command Terminators"
		'
		'frmCMD
		'
		Me.frmCMD.BackColor = System.Drawing.SystemColors.Control
		Me.frmCMD.Controls.Add(Me.combCmd)
		Me.frmCMD.Controls.Add(Me.cmdSend)
		Me.frmCMD.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmCMD.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmCMD.Location = New System.Drawing.Point(48, 160)
		Me.frmCMD.Name = "frmCMD"
		Me.frmCMD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmCMD.Size = New System.Drawing.Size(377, 57)
		Me.frmCMD.TabIndex = 10
		Me.frmCMD.TabStop = False
		Me.frmCMD.Text = "Device Command"
		'
		'combCmd
		'
		Me.combCmd.FormattingEnabled = True
		Me.combCmd.Location = New System.Drawing.Point(16, 25)
		Me.combCmd.Name = "combCmd"
		Me.combCmd.Size = New System.Drawing.Size(266, 22)
		Me.combCmd.TabIndex = 13
		'
		'frm488_2
		'
		Me.frm488_2.BackColor = System.Drawing.SystemColors.Control
		Me.frm488_2.Controls.Add(Me.cmdFindLstn)
		Me.frm488_2.Controls.Add(Me.cmdCLS)
		Me.frm488_2.Controls.Add(Me.cmdRST)
		Me.frm488_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frm488_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frm488_2.Location = New System.Drawing.Point(488, 232)
		Me.frm488_2.Name = "frm488_2"
		Me.frm488_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frm488_2.Size = New System.Drawing.Size(97, 129)
		Me.frm488_2.TabIndex = 6
		Me.frm488_2.TabStop = False
		Me.frm488_2.Text = "488.2 Cmds"
		'
		'frm488_1
		'
		Me.frm488_1.BackColor = System.Drawing.SystemColors.Control
		Me.frm488_1.Controls.Add(Me.cmdTrig)
		Me.frm488_1.Controls.Add(Me.cmdSpoll)
		Me.frm488_1.Controls.Add(Me.cmdDevClr)
		Me.frm488_1.Controls.Add(Me.cmdIFC)
		Me.frm488_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frm488_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frm488_1.Location = New System.Drawing.Point(488, 24)
		Me.frm488_1.Name = "frm488_1"
		Me.frm488_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frm488_1.Size = New System.Drawing.Size(97, 180)
		Me.frm488_1.TabIndex = 5
		Me.frm488_1.TabStop = False
		Me.frm488_1.Text = "488.1 Comds"
		'
		'frmAddr
		'
		Me.frmAddr.BackColor = System.Drawing.SystemColors.Menu
		Me.frmAddr.Controls.Add(Me.cmdSet)
		Me.frmAddr.Controls.Add(Me.txtAddr)
		Me.frmAddr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmAddr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmAddr.Location = New System.Drawing.Point(168, 24)
		Me.frmAddr.Name = "frmAddr"
		Me.frmAddr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmAddr.Size = New System.Drawing.Size(137, 57)
		Me.frmAddr.TabIndex = 2
		Me.frmAddr.TabStop = False
		Me.frmAddr.Text = "Device Address"
		'
		'txtAddr
		'
		Me.txtAddr.AcceptsReturn = True
		Me.txtAddr.BackColor = System.Drawing.SystemColors.Window
		Me.txtAddr.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAddr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAddr.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAddr.Location = New System.Drawing.Point(16, 24)
		Me.txtAddr.MaxLength = 0
		Me.txtAddr.Name = "txtAddr"
		Me.txtAddr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAddr.Size = New System.Drawing.Size(33, 20)
		Me.txtAddr.TabIndex = 3
		'
		'DorroTo
		'
		Me.DorroTo.Cursor = System.Windows.Forms.Cursors.Default
		Me.DorroTo.Image = CType(resources.GetObject("DorroTo.Image"), System.Drawing.Image)
		Me.DorroTo.Location = New System.Drawing.Point(455, 367)
		Me.DorroTo.Name = "DorroTo"
		Me.DorroTo.Size = New System.Drawing.Size(157, 51)
		Me.DorroTo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.DorroTo.TabIndex = 22
		Me.DorroTo.TabStop = False
		'
		'OpenFileDialog1
		'
		Me.OpenFileDialog1.FileName = "OpenFileDialog1"
		'
		'frmFileCntls
		'
		Me.frmFileCntls.Controls.Add(Me.txtRecordCnt)
		Me.frmFileCntls.Controls.Add(Me.ckSendCmd)
		Me.frmFileCntls.Controls.Add(Me.lblDelay)
		Me.frmFileCntls.Controls.Add(Me.txtTimeDelay)
		Me.frmFileCntls.Controls.Add(Me.cmdStopRecord)
		Me.frmFileCntls.Controls.Add(Me.cmdStartRecord)
		Me.frmFileCntls.Controls.Add(Me.cmdCloseFile)
		Me.frmFileCntls.Controls.Add(Me.cmdWrtData)
		Me.frmFileCntls.Controls.Add(Me.cmdOpenFile)
		Me.frmFileCntls.Controls.Add(Me.lblFilename)
		Me.frmFileCntls.Controls.Add(Me.txtFileName)
		Me.frmFileCntls.Location = New System.Drawing.Point(50, 367)
		Me.frmFileCntls.Name = "frmFileCntls"
		Me.frmFileCntls.Size = New System.Drawing.Size(374, 109)
		Me.frmFileCntls.TabIndex = 23
		Me.frmFileCntls.TabStop = False
		Me.frmFileCntls.Text = "File Controls"
		'
		'txtRecordCnt
		'
		Me.txtRecordCnt.Location = New System.Drawing.Point(265, 63)
		Me.txtRecordCnt.Name = "txtRecordCnt"
		Me.txtRecordCnt.Size = New System.Drawing.Size(57, 20)
		Me.txtRecordCnt.TabIndex = 10
		'
		'lblDelay
		'
		Me.lblDelay.AutoSize = True
		Me.lblDelay.Location = New System.Drawing.Point(11, 53)
		Me.lblDelay.Name = "lblDelay"
		Me.lblDelay.Size = New System.Drawing.Size(62, 14)
		Me.lblDelay.TabIndex = 8
		Me.lblDelay.Text = "Delay in ms"
		'
		'lblFilename
		'
		Me.lblFilename.AutoSize = True
		Me.lblFilename.Location = New System.Drawing.Point(42, 13)
		Me.lblFilename.Name = "lblFilename"
		Me.lblFilename.Size = New System.Drawing.Size(68, 14)
		Me.lblFilename.TabIndex = 1
		Me.lblFilename.Text = "File Name.txt"
		'
		'TextBox1
		'
		Me.TextBox1.AcceptsReturn = True
		Me.TextBox1.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBox1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextBox1.Location = New System.Drawing.Point(249, 233)
		Me.TextBox1.MaxLength = 0
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox1.Size = New System.Drawing.Size(137, 13)
		Me.TextBox1.TabIndex = 53
		'
		'Form1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(635, 478)
		Me.Controls.Add(Me.TextBox1)
		Me.Controls.Add(Me.frmFileCntls)
		Me.Controls.Add(Me.txtRev)
		Me.Controls.Add(Me.txtError)
		Me.Controls.Add(Me.frmResults)
		Me.Controls.Add(Me.frmTerm)
		Me.Controls.Add(Me.frmCMD)
		Me.Controls.Add(Me.frm488_2)
		Me.Controls.Add(Me.frm488_1)
		Me.Controls.Add(Me.frmAddr)
		Me.Controls.Add(Me.cmdExit)
		Me.Controls.Add(Me.cmdInitialize)
		Me.Controls.Add(Me.DorroTo)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "Form1"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "Sample Visual Basic.NET File Demo"
		Me.frmResults.ResumeLayout(False)
		Me.frmResults.PerformLayout()
		Me.frmTerm.ResumeLayout(False)
		Me.frmCMD.ResumeLayout(False)
		Me.frm488_2.ResumeLayout(False)
		Me.frm488_1.ResumeLayout(False)
		Me.frmAddr.ResumeLayout(False)
		Me.frmAddr.PerformLayout()
		CType(Me.DorroTo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.frmFileCntls.ResumeLayout(False)
		Me.frmFileCntls.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
	Friend WithEvents ckAuto As System.Windows.Forms.CheckBox
	Friend WithEvents cmdTrig As System.Windows.Forms.Button
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents frmFileCntls As System.Windows.Forms.GroupBox
    Friend WithEvents lblFilename As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents cmdCloseFile As System.Windows.Forms.Button
    Friend WithEvents cmdWrtData As System.Windows.Forms.Button
    Friend WithEvents cmdOpenFile As System.Windows.Forms.Button
    Friend WithEvents txtResults As System.Windows.Forms.TextBox
    Friend WithEvents combCmd As System.Windows.Forms.ComboBox
    Friend WithEvents lblDelay As System.Windows.Forms.Label
    Friend WithEvents txtTimeDelay As System.Windows.Forms.TextBox
    Friend WithEvents cmdStopRecord As System.Windows.Forms.Button
    Friend WithEvents cmdStartRecord As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ckSendCmd As System.Windows.Forms.CheckBox
    Friend WithEvents txtRecordCnt As System.Windows.Forms.TextBox
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class

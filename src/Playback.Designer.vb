<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Playback
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tabLog = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optHardwarePlayback = New System.Windows.Forms.RadioButton
        Me.optScreenPlayback = New System.Windows.Forms.RadioButton
        Me.cboLogFile = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.pnlLogFileInfo = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblCreated = New System.Windows.Forms.Label
        Me.lblFileSize = New System.Windows.Forms.Label
        Me.lblDuration = New System.Windows.Forms.Label
        Me.lblDeviceID = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnLogFile = New System.Windows.Forms.Button
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.grpGeneral = New System.Windows.Forms.GroupBox
        Me.chkStartImmediate = New System.Windows.Forms.CheckBox
        Me.grpDisplay = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboPlaybackRate = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboPlaybackInterval = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.grpHardware = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtIntermessageGap = New System.Windows.Forms.TextBox
        Me.tabTimeEvents = New System.Windows.Forms.TabPage
        Me.grpEvents = New System.Windows.Forms.GroupBox
        Me.picCapture = New System.Windows.Forms.PictureBox
        Me.lstEvents = New System.Windows.Forms.ListBox
        Me.txtEventFile = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.btnEventFileBrowse = New System.Windows.Forms.Button
        Me.Label21 = New System.Windows.Forms.Label
        Me.grpTiming = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtStart = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDuration = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkPlaybackAll = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabLog.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.pnlLogFileInfo.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.grpGeneral.SuspendLayout()
        Me.grpDisplay.SuspendLayout()
        Me.grpHardware.SuspendLayout()
        Me.tabTimeEvents.SuspendLayout()
        Me.grpEvents.SuspendLayout()
        Me.grpTiming.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabLog
        '
        Me.tabLog.Controls.Add(Me.TabPage1)
        Me.tabLog.Controls.Add(Me.TabPage3)
        Me.tabLog.Controls.Add(Me.tabTimeEvents)
        Me.tabLog.Location = New System.Drawing.Point(8, 8)
        Me.tabLog.Name = "tabLog"
        Me.tabLog.SelectedIndex = 0
        Me.tabLog.Size = New System.Drawing.Size(320, 312)
        Me.tabLog.TabIndex = 20
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.cboLogFile)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.btnLogFile)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(312, 286)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optHardwarePlayback)
        Me.GroupBox1.Controls.Add(Me.optScreenPlayback)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(8, 200)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 77)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Playback Method:"
        '
        'optHardwarePlayback
        '
        Me.optHardwarePlayback.Enabled = False
        Me.optHardwarePlayback.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optHardwarePlayback.Location = New System.Drawing.Point(24, 48)
        Me.optHardwarePlayback.Name = "optHardwarePlayback"
        Me.optHardwarePlayback.Size = New System.Drawing.Size(264, 16)
        Me.optHardwarePlayback.TabIndex = 4
        Me.optHardwarePlayback.Text = "Hardware && Display (MIL-STD 1553 Only)"
        '
        'optScreenPlayback
        '
        Me.optScreenPlayback.Checked = True
        Me.optScreenPlayback.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optScreenPlayback.Location = New System.Drawing.Point(24, 24)
        Me.optScreenPlayback.Name = "optScreenPlayback"
        Me.optScreenPlayback.Size = New System.Drawing.Size(88, 16)
        Me.optScreenPlayback.TabIndex = 2
        Me.optScreenPlayback.TabStop = True
        Me.optScreenPlayback.Text = "Display Only"
        '
        'cboLogFile
        '
        Me.cboLogFile.Location = New System.Drawing.Point(24, 48)
        Me.cboLogFile.Name = "cboLogFile"
        Me.cboLogFile.Size = New System.Drawing.Size(256, 21)
        Me.cboLogFile.TabIndex = 17
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.pnlLogFileInfo)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(8, 80)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(296, 112)
        Me.GroupBox3.TabIndex = 16
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Selected Log File Information"
        '
        'pnlLogFileInfo
        '
        Me.pnlLogFileInfo.Controls.Add(Me.Label13)
        Me.pnlLogFileInfo.Controls.Add(Me.Label14)
        Me.pnlLogFileInfo.Controls.Add(Me.Label15)
        Me.pnlLogFileInfo.Controls.Add(Me.Label16)
        Me.pnlLogFileInfo.Controls.Add(Me.lblCreated)
        Me.pnlLogFileInfo.Controls.Add(Me.lblFileSize)
        Me.pnlLogFileInfo.Controls.Add(Me.lblDuration)
        Me.pnlLogFileInfo.Controls.Add(Me.lblDeviceID)
        Me.pnlLogFileInfo.Controls.Add(Me.Label19)
        Me.pnlLogFileInfo.Controls.Add(Me.lblName)
        Me.pnlLogFileInfo.Location = New System.Drawing.Point(8, 16)
        Me.pnlLogFileInfo.Name = "pnlLogFileInfo"
        Me.pnlLogFileInfo.Size = New System.Drawing.Size(280, 92)
        Me.pnlLogFileInfo.TabIndex = 1
        Me.pnlLogFileInfo.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Created: "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(54, 16)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "File Size: "
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 56)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 16)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Duration: "
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 72)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 16)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Device ID: "
        '
        'lblCreated
        '
        Me.lblCreated.AutoSize = True
        Me.lblCreated.Location = New System.Drawing.Point(72, 24)
        Me.lblCreated.Name = "lblCreated"
        Me.lblCreated.Size = New System.Drawing.Size(10, 16)
        Me.lblCreated.TabIndex = 0
        Me.lblCreated.Text = "?"
        '
        'lblFileSize
        '
        Me.lblFileSize.AutoSize = True
        Me.lblFileSize.Location = New System.Drawing.Point(72, 40)
        Me.lblFileSize.Name = "lblFileSize"
        Me.lblFileSize.Size = New System.Drawing.Size(10, 16)
        Me.lblFileSize.TabIndex = 0
        Me.lblFileSize.Text = "?"
        '
        'lblDuration
        '
        Me.lblDuration.AutoSize = True
        Me.lblDuration.Location = New System.Drawing.Point(72, 56)
        Me.lblDuration.Name = "lblDuration"
        Me.lblDuration.Size = New System.Drawing.Size(10, 16)
        Me.lblDuration.TabIndex = 0
        Me.lblDuration.Text = "?"
        '
        'lblDeviceID
        '
        Me.lblDeviceID.AutoSize = True
        Me.lblDeviceID.Location = New System.Drawing.Point(72, 72)
        Me.lblDeviceID.Name = "lblDeviceID"
        Me.lblDeviceID.Size = New System.Drawing.Size(10, 16)
        Me.lblDeviceID.TabIndex = 0
        Me.lblDeviceID.Text = "?"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(41, 16)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Name: "
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(72, 6)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(11, 16)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "?"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(16, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(264, 16)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "No valid log file selected."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(305, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Playback a log file to screen and/or hardware..."
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Select Log File:"
        '
        'btnLogFile
        '
        Me.btnLogFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnLogFile.Location = New System.Drawing.Point(280, 48)
        Me.btnLogFile.Name = "btnLogFile"
        Me.btnLogFile.Size = New System.Drawing.Size(24, 20)
        Me.btnLogFile.TabIndex = 1
        Me.btnLogFile.Text = "..."
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TabPage3.Controls.Add(Me.grpGeneral)
        Me.TabPage3.Controls.Add(Me.grpDisplay)
        Me.TabPage3.Controls.Add(Me.grpHardware)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(312, 286)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Options"
        '
        'grpGeneral
        '
        Me.grpGeneral.Controls.Add(Me.chkStartImmediate)
        Me.grpGeneral.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpGeneral.Location = New System.Drawing.Point(8, 8)
        Me.grpGeneral.Name = "grpGeneral"
        Me.grpGeneral.Size = New System.Drawing.Size(296, 48)
        Me.grpGeneral.TabIndex = 18
        Me.grpGeneral.TabStop = False
        Me.grpGeneral.Text = "General"
        '
        'chkStartImmediate
        '
        Me.chkStartImmediate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkStartImmediate.Location = New System.Drawing.Point(16, 16)
        Me.chkStartImmediate.Name = "chkStartImmediate"
        Me.chkStartImmediate.Size = New System.Drawing.Size(160, 24)
        Me.chkStartImmediate.TabIndex = 17
        Me.chkStartImmediate.Text = "Start playback immediately"
        '
        'grpDisplay
        '
        Me.grpDisplay.Controls.Add(Me.Label18)
        Me.grpDisplay.Controls.Add(Me.Label11)
        Me.grpDisplay.Controls.Add(Me.Label5)
        Me.grpDisplay.Controls.Add(Me.cboPlaybackRate)
        Me.grpDisplay.Controls.Add(Me.Label2)
        Me.grpDisplay.Controls.Add(Me.cboPlaybackInterval)
        Me.grpDisplay.Controls.Add(Me.Label10)
        Me.grpDisplay.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpDisplay.Location = New System.Drawing.Point(8, 64)
        Me.grpDisplay.Name = "grpDisplay"
        Me.grpDisplay.Size = New System.Drawing.Size(296, 112)
        Me.grpDisplay.TabIndex = 18
        Me.grpDisplay.TabStop = False
        Me.grpDisplay.Text = "Display Only"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(16, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(272, 32)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "Rate is the sample jump in the log file and interval is the frequency at which th" & _
            "e jump occurs."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(168, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 16)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "ms"
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(16, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Playback Rate:"
        '
        'cboPlaybackRate
        '
        Me.cboPlaybackRate.Items.AddRange(New Object() {"10", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "60000"})
        Me.cboPlaybackRate.Location = New System.Drawing.Point(112, 21)
        Me.cboPlaybackRate.Name = "cboPlaybackRate"
        Me.cboPlaybackRate.Size = New System.Drawing.Size(56, 21)
        Me.cboPlaybackRate.TabIndex = 11
        Me.cboPlaybackRate.Text = "1000"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(168, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "ms"
        '
        'cboPlaybackInterval
        '
        Me.cboPlaybackInterval.Items.AddRange(New Object() {"10", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "60000"})
        Me.cboPlaybackInterval.Location = New System.Drawing.Point(112, 48)
        Me.cboPlaybackInterval.Name = "cboPlaybackInterval"
        Me.cboPlaybackInterval.Size = New System.Drawing.Size(56, 21)
        Me.cboPlaybackInterval.TabIndex = 11
        Me.cboPlaybackInterval.Text = "1000"
        '
        'Label10
        '
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.Location = New System.Drawing.Point(16, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 16)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Playback Interval:"
        '
        'grpHardware
        '
        Me.grpHardware.Controls.Add(Me.Label6)
        Me.grpHardware.Controls.Add(Me.Label12)
        Me.grpHardware.Controls.Add(Me.txtIntermessageGap)
        Me.grpHardware.Enabled = False
        Me.grpHardware.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpHardware.Location = New System.Drawing.Point(8, 189)
        Me.grpHardware.Name = "grpHardware"
        Me.grpHardware.Size = New System.Drawing.Size(296, 88)
        Me.grpHardware.TabIndex = 18
        Me.grpHardware.TabStop = False
        Me.grpHardware.Text = "Hardware && Display"
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(16, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(168, 16)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "MIL-STD 1553 Intermessage Gap:"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(216, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 16)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "µs"
        '
        'txtIntermessageGap
        '
        Me.txtIntermessageGap.Location = New System.Drawing.Point(184, 21)
        Me.txtIntermessageGap.Name = "txtIntermessageGap"
        Me.txtIntermessageGap.Size = New System.Drawing.Size(24, 20)
        Me.txtIntermessageGap.TabIndex = 14
        Me.txtIntermessageGap.Text = "10"
        '
        'tabTimeEvents
        '
        Me.tabTimeEvents.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabTimeEvents.Controls.Add(Me.grpEvents)
        Me.tabTimeEvents.Controls.Add(Me.grpTiming)
        Me.tabTimeEvents.Location = New System.Drawing.Point(4, 22)
        Me.tabTimeEvents.Name = "tabTimeEvents"
        Me.tabTimeEvents.Size = New System.Drawing.Size(312, 286)
        Me.tabTimeEvents.TabIndex = 1
        Me.tabTimeEvents.Text = "Time & Events"
        Me.tabTimeEvents.Visible = False
        '
        'grpEvents
        '
        Me.grpEvents.Controls.Add(Me.picCapture)
        Me.grpEvents.Controls.Add(Me.lstEvents)
        Me.grpEvents.Controls.Add(Me.txtEventFile)
        Me.grpEvents.Controls.Add(Me.Label20)
        Me.grpEvents.Controls.Add(Me.btnEventFileBrowse)
        Me.grpEvents.Controls.Add(Me.Label21)
        Me.grpEvents.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpEvents.Location = New System.Drawing.Point(8, 96)
        Me.grpEvents.Name = "grpEvents"
        Me.grpEvents.Size = New System.Drawing.Size(296, 180)
        Me.grpEvents.TabIndex = 1
        Me.grpEvents.TabStop = False
        Me.grpEvents.Text = "Events"
        '
        'picCapture
        '
        Me.picCapture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picCapture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCapture.Location = New System.Drawing.Point(10, 116)
        Me.picCapture.Name = "picCapture"
        Me.picCapture.Size = New System.Drawing.Size(56, 48)
        Me.picCapture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCapture.TabIndex = 22
        Me.picCapture.TabStop = False
        Me.picCapture.Visible = False
        '
        'lstEvents
        '
        Me.lstEvents.HorizontalScrollbar = True
        Me.lstEvents.Location = New System.Drawing.Point(72, 56)
        Me.lstEvents.Name = "lstEvents"
        Me.lstEvents.Size = New System.Drawing.Size(208, 108)
        Me.lstEvents.TabIndex = 21
        '
        'txtEventFile
        '
        Me.txtEventFile.Location = New System.Drawing.Point(72, 24)
        Me.txtEventFile.Name = "txtEventFile"
        Me.txtEventFile.Size = New System.Drawing.Size(184, 20)
        Me.txtEventFile.TabIndex = 20
        Me.txtEventFile.Text = ""
        '
        'Label20
        '
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label20.Location = New System.Drawing.Point(16, 27)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 16)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "Event File:"
        '
        'btnEventFileBrowse
        '
        Me.btnEventFileBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEventFileBrowse.Location = New System.Drawing.Point(256, 24)
        Me.btnEventFileBrowse.Name = "btnEventFileBrowse"
        Me.btnEventFileBrowse.Size = New System.Drawing.Size(24, 20)
        Me.btnEventFileBrowse.TabIndex = 18
        Me.btnEventFileBrowse.Text = "..."
        '
        'Label21
        '
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label21.Location = New System.Drawing.Point(16, 59)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 16)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "Events:"
        '
        'grpTiming
        '
        Me.grpTiming.Controls.Add(Me.Label4)
        Me.grpTiming.Controls.Add(Me.txtStart)
        Me.grpTiming.Controls.Add(Me.Label7)
        Me.grpTiming.Controls.Add(Me.txtDuration)
        Me.grpTiming.Controls.Add(Me.Label9)
        Me.grpTiming.Controls.Add(Me.Label8)
        Me.grpTiming.Controls.Add(Me.chkPlaybackAll)
        Me.grpTiming.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpTiming.Location = New System.Drawing.Point(8, 8)
        Me.grpTiming.Name = "grpTiming"
        Me.grpTiming.Size = New System.Drawing.Size(296, 80)
        Me.grpTiming.TabIndex = 0
        Me.grpTiming.TabStop = False
        Me.grpTiming.Text = "Time"
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(144, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Start:"
        '
        'txtStart
        '
        Me.txtStart.Enabled = False
        Me.txtStart.Location = New System.Drawing.Point(192, 24)
        Me.txtStart.Name = "txtStart"
        Me.txtStart.Size = New System.Drawing.Size(56, 20)
        Me.txtStart.TabIndex = 1
        Me.txtStart.Text = "0"
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(256, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 16)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "sec"
        '
        'txtDuration
        '
        Me.txtDuration.Enabled = False
        Me.txtDuration.Location = New System.Drawing.Point(192, 48)
        Me.txtDuration.Name = "txtDuration"
        Me.txtDuration.Size = New System.Drawing.Size(56, 20)
        Me.txtDuration.TabIndex = 2
        Me.txtDuration.Text = "10"
        '
        'Label9
        '
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Location = New System.Drawing.Point(256, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 16)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "sec"
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Location = New System.Drawing.Point(144, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Duration:"
        '
        'chkPlaybackAll
        '
        Me.chkPlaybackAll.Checked = True
        Me.chkPlaybackAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlaybackAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPlaybackAll.Location = New System.Drawing.Point(24, 24)
        Me.chkPlaybackAll.Name = "chkPlaybackAll"
        Me.chkPlaybackAll.Size = New System.Drawing.Size(88, 24)
        Me.chkPlaybackAll.TabIndex = 0
        Me.chkPlaybackAll.Text = "Playback All"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Enabled = False
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(160, 328)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(248, 328)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        '
        'Playback
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(338, 360)
        Me.Controls.Add(Me.tabLog)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Playback"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Log File Playback Settings"
        Me.tabLog.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.pnlLogFileInfo.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.grpGeneral.ResumeLayout(False)
        Me.grpDisplay.ResumeLayout(False)
        Me.grpHardware.ResumeLayout(False)
        Me.tabTimeEvents.ResumeLayout(False)
        Me.grpEvents.ResumeLayout(False)
        Me.grpTiming.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabLog As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnLogFile As System.Windows.Forms.Button
    Friend WithEvents grpTiming As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtStart As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDuration As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents optScreenPlayback As System.Windows.Forms.RadioButton
    Friend WithEvents optHardwarePlayback As System.Windows.Forms.RadioButton
    Friend WithEvents chkPlaybackAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents cboPlaybackRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtIntermessageGap As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlLogFileInfo As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblCreated As System.Windows.Forms.Label
    Friend WithEvents lblFileSize As System.Windows.Forms.Label
    Friend WithEvents lblDuration As System.Windows.Forms.Label
    Friend WithEvents lblDeviceID As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboLogFile As System.Windows.Forms.ComboBox
    Friend WithEvents chkStartImmediate As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents grpHardware As System.Windows.Forms.GroupBox
    Friend WithEvents grpDisplay As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboPlaybackInterval As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents tabTimeEvents As System.Windows.Forms.TabPage
    Friend WithEvents grpEvents As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnEventFileBrowse As System.Windows.Forms.Button
    Friend WithEvents txtEventFile As System.Windows.Forms.TextBox
    Friend WithEvents lstEvents As System.Windows.Forms.ListBox
    Friend WithEvents picCapture As System.Windows.Forms.PictureBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

End Class

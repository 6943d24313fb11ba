Partial Class Options
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.grpGeneral_Paths = New System.Windows.Forms.GroupBox
        Me.txtPackagePath = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnPackagePath = New System.Windows.Forms.Button
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtLogPath = New System.Windows.Forms.TextBox
        Me.btnLogPath = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCapturePath = New System.Windows.Forms.TextBox
        Me.btnCapturePath = New System.Windows.Forms.Button
        Me.chkSplashScreen = New System.Windows.Forms.CheckBox
        Me.btnClearPackageHistory = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.tabOptions = New System.Windows.Forms.TabControl
        Me.tpgGeneral = New System.Windows.Forms.TabPage
        Me.grpGeneral_General = New System.Windows.Forms.GroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtRegisteredUser = New System.Windows.Forms.TextBox
        Me.btnClearLogFileHistory = New System.Windows.Forms.Button
        Me.tpgHardware = New System.Windows.Forms.TabPage
        Me.cboDevices = New System.Windows.Forms.ComboBox
        Me.grpInformation = New System.Windows.Forms.GroupBox
        Me.lblSerial = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.lblID = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.btnOpenClose = New System.Windows.Forms.Button
        Me.lblFirmwareVersion = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.lblChannels = New System.Windows.Forms.Label
        Me.grpCounters = New System.Windows.Forms.GroupBox
        Me.lblMessages = New System.Windows.Forms.Label
        Me.lblTimeTicks = New System.Windows.Forms.Label
        Me.lblBufferOverflow = New System.Windows.Forms.Label
        Me.lblComsError = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.tpgOperation = New System.Windows.Forms.TabPage
        Me.grpTestRunPrompt = New System.Windows.Forms.GroupBox
        Me.optFirstTime = New System.Windows.Forms.RadioButton
        Me.optAlways = New System.Windows.Forms.RadioButton
        Me.optNever = New System.Windows.Forms.RadioButton
        Me.grpRuntime = New System.Windows.Forms.GroupBox
        Me.chkEnableLogging = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtFreshThreshold = New System.Windows.Forms.NumericUpDown
        Me.chkSaveSetValues = New System.Windows.Forms.CheckBox
        Me.chkAutoSave = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblUpdateInterval = New System.Windows.Forms.Label
        Me.txtUpdateInterval = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.picBackColour = New System.Windows.Forms.PictureBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.picForeColour = New System.Windows.Forms.PictureBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnFont = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtFont = New System.Windows.Forms.TextBox
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnDisconnectDevice = New System.Windows.Forms.Button
        Me.grpGeneral_Paths.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tpgGeneral.SuspendLayout()
        Me.grpGeneral_General.SuspendLayout()
        Me.tpgHardware.SuspendLayout()
        Me.grpInformation.SuspendLayout()
        Me.grpCounters.SuspendLayout()
        Me.tpgOperation.SuspendLayout()
        Me.grpTestRunPrompt.SuspendLayout()
        Me.grpRuntime.SuspendLayout()
        CType(Me.txtFreshThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpdateInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGeneral_Paths
        '
        Me.grpGeneral_Paths.Controls.Add(Me.txtPackagePath)
        Me.grpGeneral_Paths.Controls.Add(Me.Label1)
        Me.grpGeneral_Paths.Controls.Add(Me.btnPackagePath)
        Me.grpGeneral_Paths.Controls.Add(Me.Label21)
        Me.grpGeneral_Paths.Controls.Add(Me.txtLogPath)
        Me.grpGeneral_Paths.Controls.Add(Me.btnLogPath)
        Me.grpGeneral_Paths.Controls.Add(Me.Label3)
        Me.grpGeneral_Paths.Controls.Add(Me.txtCapturePath)
        Me.grpGeneral_Paths.Controls.Add(Me.btnCapturePath)
        Me.grpGeneral_Paths.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpGeneral_Paths.Location = New System.Drawing.Point(16, 8)
        Me.grpGeneral_Paths.Name = "grpGeneral_Paths"
        Me.grpGeneral_Paths.Size = New System.Drawing.Size(304, 160)
        Me.grpGeneral_Paths.TabIndex = 1
        Me.grpGeneral_Paths.TabStop = False
        Me.grpGeneral_Paths.Text = "Paths"
        '
        'txtPackagePath
        '
        Me.txtPackagePath.Location = New System.Drawing.Point(24, 40)
        Me.txtPackagePath.Name = "txtPackagePath"
        Me.txtPackagePath.Size = New System.Drawing.Size(240, 20)
        Me.txtPackagePath.TabIndex = 0
        Me.txtPackagePath.Text = ""
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Zeus Packages:"
        '
        'btnPackagePath
        '
        Me.btnPackagePath.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPackagePath.Location = New System.Drawing.Point(264, 40)
        Me.btnPackagePath.Name = "btnPackagePath"
        Me.btnPackagePath.Size = New System.Drawing.Size(22, 20)
        Me.btnPackagePath.TabIndex = 1
        Me.btnPackagePath.Text = "..."
        '
        'Label21
        '
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label21.Location = New System.Drawing.Point(16, 64)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(184, 16)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Log Files:"
        '
        'txtLogPath
        '
        Me.txtLogPath.Location = New System.Drawing.Point(24, 80)
        Me.txtLogPath.Name = "txtLogPath"
        Me.txtLogPath.Size = New System.Drawing.Size(240, 20)
        Me.txtLogPath.TabIndex = 2
        Me.txtLogPath.Text = ""
        '
        'btnLogPath
        '
        Me.btnLogPath.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnLogPath.Location = New System.Drawing.Point(264, 80)
        Me.btnLogPath.Name = "btnLogPath"
        Me.btnLogPath.Size = New System.Drawing.Size(22, 20)
        Me.btnLogPath.TabIndex = 3
        Me.btnLogPath.Text = "..."
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(16, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(184, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Capture Files:"
        '
        'txtCapturePath
        '
        Me.txtCapturePath.Location = New System.Drawing.Point(24, 120)
        Me.txtCapturePath.Name = "txtCapturePath"
        Me.txtCapturePath.Size = New System.Drawing.Size(240, 20)
        Me.txtCapturePath.TabIndex = 2
        Me.txtCapturePath.Text = ""
        '
        'btnCapturePath
        '
        Me.btnCapturePath.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCapturePath.Location = New System.Drawing.Point(264, 120)
        Me.btnCapturePath.Name = "btnCapturePath"
        Me.btnCapturePath.Size = New System.Drawing.Size(22, 20)
        Me.btnCapturePath.TabIndex = 3
        Me.btnCapturePath.Text = "..."
        '
        'chkSplashScreen
        '
        Me.chkSplashScreen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSplashScreen.Location = New System.Drawing.Point(16, 88)
        Me.chkSplashScreen.Name = "chkSplashScreen"
        Me.chkSplashScreen.Size = New System.Drawing.Size(128, 16)
        Me.chkSplashScreen.TabIndex = 4
        Me.chkSplashScreen.Text = "Show Splash Screen"
        '
        'btnClearPackageHistory
        '
        Me.btnClearPackageHistory.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClearPackageHistory.Location = New System.Drawing.Point(192, 304)
        Me.btnClearPackageHistory.Name = "btnClearPackageHistory"
        Me.btnClearPackageHistory.Size = New System.Drawing.Size(128, 24)
        Me.btnClearPackageHistory.TabIndex = 11
        Me.btnClearPackageHistory.Text = "Clear Package History"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(96, 384)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(77, 24)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(184, 384)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(77, 24)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.tpgGeneral)
        Me.tabOptions.Controls.Add(Me.tpgHardware)
        Me.tabOptions.Controls.Add(Me.tpgOperation)
        Me.tabOptions.Location = New System.Drawing.Point(8, 8)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SelectedIndex = 0
        Me.tabOptions.Size = New System.Drawing.Size(341, 368)
        Me.tabOptions.TabIndex = 15
        '
        'tpgGeneral
        '
        Me.tpgGeneral.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tpgGeneral.Controls.Add(Me.grpGeneral_General)
        Me.tpgGeneral.Controls.Add(Me.grpGeneral_Paths)
        Me.tpgGeneral.Controls.Add(Me.btnClearPackageHistory)
        Me.tpgGeneral.Controls.Add(Me.btnClearLogFileHistory)
        Me.tpgGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tpgGeneral.Name = "tpgGeneral"
        Me.tpgGeneral.Size = New System.Drawing.Size(333, 342)
        Me.tpgGeneral.TabIndex = 0
        Me.tpgGeneral.Text = "General"
        '
        'grpGeneral_General
        '
        Me.grpGeneral_General.Controls.Add(Me.Label23)
        Me.grpGeneral_General.Controls.Add(Me.txtRegisteredUser)
        Me.grpGeneral_General.Controls.Add(Me.chkSplashScreen)
        Me.grpGeneral_General.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpGeneral_General.Location = New System.Drawing.Point(16, 176)
        Me.grpGeneral_General.Name = "grpGeneral_General"
        Me.grpGeneral_General.Size = New System.Drawing.Size(304, 120)
        Me.grpGeneral_General.TabIndex = 12
        Me.grpGeneral_General.TabStop = False
        Me.grpGeneral_General.Text = "Setup"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(16, 27)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 16)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "User:"
        '
        'txtRegisteredUser
        '
        Me.txtRegisteredUser.Location = New System.Drawing.Point(48, 24)
        Me.txtRegisteredUser.Name = "txtRegisteredUser"
        Me.txtRegisteredUser.Size = New System.Drawing.Size(240, 20)
        Me.txtRegisteredUser.TabIndex = 5
        Me.txtRegisteredUser.Text = ""
        '
        'btnClearLogFileHistory
        '
        Me.btnClearLogFileHistory.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClearLogFileHistory.Location = New System.Drawing.Point(56, 304)
        Me.btnClearLogFileHistory.Name = "btnClearLogFileHistory"
        Me.btnClearLogFileHistory.Size = New System.Drawing.Size(128, 24)
        Me.btnClearLogFileHistory.TabIndex = 11
        Me.btnClearLogFileHistory.Text = "Clear Log File History"
        '
        'tpgHardware
        '
        Me.tpgHardware.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tpgHardware.Controls.Add(Me.cboDevices)
        Me.tpgHardware.Controls.Add(Me.grpInformation)
        Me.tpgHardware.Controls.Add(Me.grpCounters)
        Me.tpgHardware.Controls.Add(Me.Label33)
        Me.tpgHardware.Controls.Add(Me.btnRefresh)
        Me.tpgHardware.Location = New System.Drawing.Point(4, 22)
        Me.tpgHardware.Name = "tpgHardware"
        Me.tpgHardware.Size = New System.Drawing.Size(333, 342)
        Me.tpgHardware.TabIndex = 7
        Me.tpgHardware.Text = "Hardware"
        '
        'cboDevices
        '
        Me.cboDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevices.Location = New System.Drawing.Point(96, 12)
        Me.cboDevices.Name = "cboDevices"
        Me.cboDevices.Size = New System.Drawing.Size(152, 21)
        Me.cboDevices.TabIndex = 14
        '
        'grpInformation
        '
        Me.grpInformation.Controls.Add(Me.lblSerial)
        Me.grpInformation.Controls.Add(Me.Label24)
        Me.grpInformation.Controls.Add(Me.Label25)
        Me.grpInformation.Controls.Add(Me.Label26)
        Me.grpInformation.Controls.Add(Me.Label27)
        Me.grpInformation.Controls.Add(Me.Label28)
        Me.grpInformation.Controls.Add(Me.lblID)
        Me.grpInformation.Controls.Add(Me.lblDescription)
        Me.grpInformation.Controls.Add(Me.btnDisconnectDevice)
        Me.grpInformation.Controls.Add(Me.btnOpenClose)
        Me.grpInformation.Controls.Add(Me.lblFirmwareVersion)
        Me.grpInformation.Controls.Add(Me.lblStatus)
        Me.grpInformation.Controls.Add(Me.Label34)
        Me.grpInformation.Controls.Add(Me.lblChannels)
        Me.grpInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpInformation.Location = New System.Drawing.Point(16, 40)
        Me.grpInformation.Name = "grpInformation"
        Me.grpInformation.Size = New System.Drawing.Size(304, 216)
        Me.grpInformation.TabIndex = 13
        Me.grpInformation.TabStop = False
        Me.grpInformation.Text = "Hardware Information"
        '
        'lblSerial
        '
        Me.lblSerial.Location = New System.Drawing.Point(112, 24)
        Me.lblSerial.Name = "lblSerial"
        Me.lblSerial.Size = New System.Drawing.Size(176, 16)
        Me.lblSerial.TabIndex = 1
        Me.lblSerial.Text = "No Hardware Detected."
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(16, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(96, 16)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Serial No:"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(16, 56)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(96, 16)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Description:"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(16, 40)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(96, 16)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "ID:"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(16, 136)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(96, 16)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Firmware Version:"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(16, 152)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(96, 16)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Status:"
        '
        'lblID
        '
        Me.lblID.Location = New System.Drawing.Point(112, 40)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(176, 16)
        Me.lblID.TabIndex = 1
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(112, 56)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(176, 48)
        Me.lblDescription.TabIndex = 1
        '
        'btnOpenClose
        '
        Me.btnOpenClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOpenClose.Location = New System.Drawing.Point(176, 176)
        Me.btnOpenClose.Name = "btnOpenClose"
        Me.btnOpenClose.Size = New System.Drawing.Size(112, 24)
        Me.btnOpenClose.TabIndex = 12
        Me.btnOpenClose.Text = "Open Device"
        '
        'lblFirmwareVersion
        '
        Me.lblFirmwareVersion.Location = New System.Drawing.Point(112, 136)
        Me.lblFirmwareVersion.Name = "lblFirmwareVersion"
        Me.lblFirmwareVersion.Size = New System.Drawing.Size(176, 16)
        Me.lblFirmwareVersion.TabIndex = 1
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(112, 152)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(176, 16)
        Me.lblStatus.TabIndex = 1
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(16, 104)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(96, 16)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Channels:"
        '
        'lblChannels
        '
        Me.lblChannels.Location = New System.Drawing.Point(112, 104)
        Me.lblChannels.Name = "lblChannels"
        Me.lblChannels.Size = New System.Drawing.Size(176, 32)
        Me.lblChannels.TabIndex = 1
        '
        'grpCounters
        '
        Me.grpCounters.Controls.Add(Me.lblMessages)
        Me.grpCounters.Controls.Add(Me.lblTimeTicks)
        Me.grpCounters.Controls.Add(Me.lblBufferOverflow)
        Me.grpCounters.Controls.Add(Me.lblComsError)
        Me.grpCounters.Controls.Add(Me.Label29)
        Me.grpCounters.Controls.Add(Me.Label30)
        Me.grpCounters.Controls.Add(Me.Label31)
        Me.grpCounters.Controls.Add(Me.Label32)
        Me.grpCounters.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpCounters.Location = New System.Drawing.Point(16, 264)
        Me.grpCounters.Name = "grpCounters"
        Me.grpCounters.Size = New System.Drawing.Size(304, 64)
        Me.grpCounters.TabIndex = 13
        Me.grpCounters.TabStop = False
        Me.grpCounters.Text = "Counters"
        '
        'lblMessages
        '
        Me.lblMessages.Location = New System.Drawing.Point(240, 24)
        Me.lblMessages.Name = "lblMessages"
        Me.lblMessages.Size = New System.Drawing.Size(56, 16)
        Me.lblMessages.TabIndex = 1
        Me.lblMessages.Text = "0"
        '
        'lblTimeTicks
        '
        Me.lblTimeTicks.Location = New System.Drawing.Point(240, 40)
        Me.lblTimeTicks.Name = "lblTimeTicks"
        Me.lblTimeTicks.Size = New System.Drawing.Size(56, 16)
        Me.lblTimeTicks.TabIndex = 1
        Me.lblTimeTicks.Text = "0"
        '
        'lblBufferOverflow
        '
        Me.lblBufferOverflow.Location = New System.Drawing.Point(96, 24)
        Me.lblBufferOverflow.Name = "lblBufferOverflow"
        Me.lblBufferOverflow.Size = New System.Drawing.Size(56, 16)
        Me.lblBufferOverflow.TabIndex = 1
        Me.lblBufferOverflow.Text = "0"
        '
        'lblComsError
        '
        Me.lblComsError.Location = New System.Drawing.Point(96, 40)
        Me.lblComsError.Name = "lblComsError"
        Me.lblComsError.Size = New System.Drawing.Size(56, 16)
        Me.lblComsError.TabIndex = 1
        Me.lblComsError.Text = "0"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(16, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(88, 16)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "Buffer Overflow:"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(16, 40)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(88, 16)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Coms Errors:"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(160, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(88, 16)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Messages:"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(160, 40)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(88, 16)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Time Ticks:"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(16, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 16)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Active Device:"
        '
        'btnRefresh
        '
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRefresh.Location = New System.Drawing.Point(256, 10)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(64, 24)
        Me.btnRefresh.TabIndex = 12
        Me.btnRefresh.Text = "Refresh"
        '
        'tpgOperation
        '
        Me.tpgOperation.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tpgOperation.Controls.Add(Me.grpTestRunPrompt)
        Me.tpgOperation.Controls.Add(Me.grpRuntime)
        Me.tpgOperation.Controls.Add(Me.GroupBox1)
        Me.tpgOperation.Location = New System.Drawing.Point(4, 22)
        Me.tpgOperation.Name = "tpgOperation"
        Me.tpgOperation.Size = New System.Drawing.Size(333, 342)
        Me.tpgOperation.TabIndex = 5
        Me.tpgOperation.Text = "Operation"
        '
        'grpTestRunPrompt
        '
        Me.grpTestRunPrompt.Controls.Add(Me.optFirstTime)
        Me.grpTestRunPrompt.Controls.Add(Me.optAlways)
        Me.grpTestRunPrompt.Controls.Add(Me.optNever)
        Me.grpTestRunPrompt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpTestRunPrompt.Location = New System.Drawing.Point(16, 280)
        Me.grpTestRunPrompt.Name = "grpTestRunPrompt"
        Me.grpTestRunPrompt.Size = New System.Drawing.Size(304, 48)
        Me.grpTestRunPrompt.TabIndex = 14
        Me.grpTestRunPrompt.TabStop = False
        Me.grpTestRunPrompt.Text = "Show Test Run Configuration Prompt"
        '
        'optFirstTime
        '
        Me.optFirstTime.Checked = True
        Me.optFirstTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optFirstTime.Location = New System.Drawing.Point(16, 16)
        Me.optFirstTime.Name = "optFirstTime"
        Me.optFirstTime.Size = New System.Drawing.Size(80, 24)
        Me.optFirstTime.TabIndex = 0
        Me.optFirstTime.TabStop = True
        Me.optFirstTime.Tag = "0"
        Me.optFirstTime.Text = "First Time"
        '
        'optAlways
        '
        Me.optAlways.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optAlways.Location = New System.Drawing.Point(112, 16)
        Me.optAlways.Name = "optAlways"
        Me.optAlways.Size = New System.Drawing.Size(80, 24)
        Me.optAlways.TabIndex = 0
        Me.optAlways.Tag = "1"
        Me.optAlways.Text = "Always"
        '
        'optNever
        '
        Me.optNever.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optNever.Location = New System.Drawing.Point(208, 16)
        Me.optNever.Name = "optNever"
        Me.optNever.Size = New System.Drawing.Size(80, 24)
        Me.optNever.TabIndex = 0
        Me.optNever.Tag = "2"
        Me.optNever.Text = "Never"
        '
        'grpRuntime
        '
        Me.grpRuntime.Controls.Add(Me.chkEnableLogging)
        Me.grpRuntime.Controls.Add(Me.Label14)
        Me.grpRuntime.Controls.Add(Me.Label19)
        Me.grpRuntime.Controls.Add(Me.txtFreshThreshold)
        Me.grpRuntime.Controls.Add(Me.chkSaveSetValues)
        Me.grpRuntime.Controls.Add(Me.chkAutoSave)
        Me.grpRuntime.Controls.Add(Me.Label2)
        Me.grpRuntime.Controls.Add(Me.lblUpdateInterval)
        Me.grpRuntime.Controls.Add(Me.txtUpdateInterval)
        Me.grpRuntime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpRuntime.Location = New System.Drawing.Point(16, 8)
        Me.grpRuntime.Name = "grpRuntime"
        Me.grpRuntime.Size = New System.Drawing.Size(304, 176)
        Me.grpRuntime.TabIndex = 13
        Me.grpRuntime.TabStop = False
        Me.grpRuntime.Text = "General"
        '
        'chkEnableLogging
        '
        Me.chkEnableLogging.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkEnableLogging.Location = New System.Drawing.Point(16, 144)
        Me.chkEnableLogging.Name = "chkEnableLogging"
        Me.chkEnableLogging.Size = New System.Drawing.Size(168, 16)
        Me.chkEnableLogging.TabIndex = 6
        Me.chkEnableLogging.Text = "Start with Logging Enabled"
        '
        'Label14
        '
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label14.Location = New System.Drawing.Point(16, 26)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 16)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Fresh Threshold:"
        '
        'Label19
        '
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label19.Location = New System.Drawing.Point(192, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 16)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "ms"
        '
        'txtFreshThreshold
        '
        Me.txtFreshThreshold.Increment = New Decimal(New Integer() {500, 0, 0, 0})
        Me.txtFreshThreshold.Location = New System.Drawing.Point(136, 24)
        Me.txtFreshThreshold.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.txtFreshThreshold.Name = "txtFreshThreshold"
        Me.txtFreshThreshold.Size = New System.Drawing.Size(56, 20)
        Me.txtFreshThreshold.TabIndex = 4
        Me.txtFreshThreshold.Value = New Decimal(New Integer() {4000, 0, 0, 0})
        '
        'chkSaveSetValues
        '
        Me.chkSaveSetValues.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSaveSetValues.Location = New System.Drawing.Point(16, 120)
        Me.chkSaveSetValues.Name = "chkSaveSetValues"
        Me.chkSaveSetValues.Size = New System.Drawing.Size(200, 16)
        Me.chkSaveSetValues.TabIndex = 6
        Me.chkSaveSetValues.Text = "Persist Set Value Changes on Save"
        '
        'chkAutoSave
        '
        Me.chkAutoSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAutoSave.Location = New System.Drawing.Point(16, 96)
        Me.chkAutoSave.Name = "chkAutoSave"
        Me.chkAutoSave.Size = New System.Drawing.Size(272, 16)
        Me.chkAutoSave.TabIndex = 6
        Me.chkAutoSave.Text = "Auto Save (every 15 mins)"
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(16, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Custom Update Interval:"
        '
        'lblUpdateInterval
        '
        Me.lblUpdateInterval.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblUpdateInterval.Location = New System.Drawing.Point(192, 49)
        Me.lblUpdateInterval.Name = "lblUpdateInterval"
        Me.lblUpdateInterval.Size = New System.Drawing.Size(104, 16)
        Me.lblUpdateInterval.TabIndex = 5
        Me.lblUpdateInterval.Text = "ms"
        '
        'txtUpdateInterval
        '
        Me.txtUpdateInterval.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtUpdateInterval.Location = New System.Drawing.Point(136, 48)
        Me.txtUpdateInterval.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.txtUpdateInterval.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtUpdateInterval.Name = "txtUpdateInterval"
        Me.txtUpdateInterval.Size = New System.Drawing.Size(56, 20)
        Me.txtUpdateInterval.TabIndex = 4
        Me.txtUpdateInterval.Value = New Decimal(New Integer() {250, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.picBackColour)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.picForeColour)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.btnFont)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtFont)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(16, 192)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 80)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Page Defaults"
        '
        'picBackColour
        '
        Me.picBackColour.BackColor = System.Drawing.Color.White
        Me.picBackColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picBackColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBackColour.Location = New System.Drawing.Point(87, 18)
        Me.picBackColour.Name = "picBackColour"
        Me.picBackColour.Size = New System.Drawing.Size(21, 20)
        Me.picBackColour.TabIndex = 27
        Me.picBackColour.TabStop = False
        Me.picBackColour.Tag = ""
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(12, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 16)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "Back Colour:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picForeColour
        '
        Me.picForeColour.BackColor = System.Drawing.Color.White
        Me.picForeColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picForeColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picForeColour.Location = New System.Drawing.Point(207, 18)
        Me.picForeColour.Name = "picForeColour"
        Me.picForeColour.Size = New System.Drawing.Size(21, 20)
        Me.picForeColour.TabIndex = 30
        Me.picForeColour.TabStop = False
        Me.picForeColour.Tag = ""
        '
        'Label16
        '
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label16.Location = New System.Drawing.Point(135, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 16)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Fore Colour:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnFont
        '
        Me.btnFont.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFont.Location = New System.Drawing.Point(271, 42)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.Size = New System.Drawing.Size(22, 20)
        Me.btnFont.TabIndex = 25
        Me.btnFont.Text = "..."
        '
        'Label15
        '
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label15.Location = New System.Drawing.Point(39, 45)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 16)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Font:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFont
        '
        Me.txtFont.Location = New System.Drawing.Point(87, 42)
        Me.txtFont.Name = "txtFont"
        Me.txtFont.ReadOnly = True
        Me.txtFont.Size = New System.Drawing.Size(184, 20)
        Me.txtFont.TabIndex = 24
        Me.txtFont.TabStop = False
        Me.txtFont.Text = ""
        '
        'btnApply
        '
        Me.btnApply.Enabled = False
        Me.btnApply.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnApply.Location = New System.Drawing.Point(272, 384)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(77, 24)
        Me.btnApply.TabIndex = 10
        Me.btnApply.Text = "Apply"
        '
        'btnDisconnectDevice
        '
        Me.btnDisconnectDevice.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnDisconnectDevice.Enabled = False
        Me.btnDisconnectDevice.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDisconnectDevice.Location = New System.Drawing.Point(56, 176)
        Me.btnDisconnectDevice.Name = "btnDisconnectDevice"
        Me.btnDisconnectDevice.Size = New System.Drawing.Size(112, 24)
        Me.btnDisconnectDevice.TabIndex = 12
        Me.btnDisconnectDevice.Text = "Disconnect Device"
        '
        'Options
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(359, 416)
        Me.Controls.Add(Me.tabOptions)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnApply)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Options"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.grpGeneral_Paths.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        Me.tpgGeneral.ResumeLayout(False)
        Me.grpGeneral_General.ResumeLayout(False)
        Me.tpgHardware.ResumeLayout(False)
        Me.grpInformation.ResumeLayout(False)
        Me.grpCounters.ResumeLayout(False)
        Me.tpgOperation.ResumeLayout(False)
        Me.grpTestRunPrompt.ResumeLayout(False)
        Me.grpRuntime.ResumeLayout(False)
        CType(Me.txtFreshThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpdateInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGeneral_Paths As System.Windows.Forms.GroupBox
    Friend WithEvents txtPackagePath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPackagePath As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtLogPath As System.Windows.Forms.TextBox
    Friend WithEvents btnLogPath As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCapturePath As System.Windows.Forms.TextBox
    Friend WithEvents btnCapturePath As System.Windows.Forms.Button
    Friend WithEvents chkSplashScreen As System.Windows.Forms.CheckBox
    Friend WithEvents btnClearPackageHistory As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tabOptions As System.Windows.Forms.TabControl
    Friend WithEvents tpgGeneral As System.Windows.Forms.TabPage
    Friend WithEvents grpGeneral_General As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtRegisteredUser As System.Windows.Forms.TextBox
    Friend WithEvents btnClearLogFileHistory As System.Windows.Forms.Button
    Friend WithEvents tpgHardware As System.Windows.Forms.TabPage
    Friend WithEvents cboDevices As System.Windows.Forms.ComboBox
    Friend WithEvents grpInformation As System.Windows.Forms.GroupBox
    Friend WithEvents lblSerial As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents btnOpenClose As System.Windows.Forms.Button
    Friend WithEvents lblFirmwareVersion As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblChannels As System.Windows.Forms.Label
    Friend WithEvents grpCounters As System.Windows.Forms.GroupBox
    Friend WithEvents lblMessages As System.Windows.Forms.Label
    Friend WithEvents lblTimeTicks As System.Windows.Forms.Label
    Friend WithEvents lblBufferOverflow As System.Windows.Forms.Label
    Friend WithEvents lblComsError As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents tpgOperation As System.Windows.Forms.TabPage
    Friend WithEvents grpTestRunPrompt As System.Windows.Forms.GroupBox
    Friend WithEvents optFirstTime As System.Windows.Forms.RadioButton
    Friend WithEvents optAlways As System.Windows.Forms.RadioButton
    Friend WithEvents optNever As System.Windows.Forms.RadioButton
    Friend WithEvents grpRuntime As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnableLogging As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtFreshThreshold As System.Windows.Forms.NumericUpDown
    Private WithEvents chkSaveSetValues As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoSave As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtUpdateInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUpdateInterval As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents picBackColour As System.Windows.Forms.PictureBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents picForeColour As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtFont As System.Windows.Forms.TextBox
    Friend WithEvents btnFont As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnDisconnectDevice As System.Windows.Forms.Button
End Class

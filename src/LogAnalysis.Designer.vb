<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogAnalysis
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tabLog As System.Windows.Forms.TabControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnLogFile As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtOutputFile As System.Windows.Forms.TextBox
    Friend WithEvents btnOutputFile As System.Windows.Forms.Button
    Friend WithEvents chkIncomplete As System.Windows.Forms.CheckBox
    Friend WithEvents chkModeCodes As System.Windows.Forms.CheckBox
    Friend WithEvents chkMsgNo As System.Windows.Forms.CheckBox
    Friend WithEvents cboLogFile As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlLogFileInfo As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblCreated As System.Windows.Forms.Label
    Friend WithEvents lblFileSize As System.Windows.Forms.Label
    Friend WithEvents lblDuration As System.Windows.Forms.Label
    Friend WithEvents lblDeviceID As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents optCVTypeAll As System.Windows.Forms.RadioButton
    Friend WithEvents optCVTypeSampled As System.Windows.Forms.RadioButton
    Friend WithEvents txtSampleRate As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkChannelNo As System.Windows.Forms.CheckBox
    Friend WithEvents chkMsgCount As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkUsePackageDef As System.Windows.Forms.CheckBox
    Friend WithEvents grpUsePackageDef As System.Windows.Forms.GroupBox
    Friend WithEvents cboPackageFile As System.Windows.Forms.ComboBox
    Friend WithEvents btnPackageFile As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnTransform As System.Windows.Forms.Button
    Friend WithEvents btnXMLFile As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tabFilter As System.Windows.Forms.TabPage
    Friend WithEvents tabTools As System.Windows.Forms.TabPage
    Friend WithEvents tabTime As System.Windows.Forms.TabPage
    Friend WithEvents txtXMLFile As System.Windows.Forms.TextBox
    Friend WithEvents tabOptions As System.Windows.Forms.TabPage
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnEventFileBrowse As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtEventFile As System.Windows.Forms.TextBox
    Friend WithEvents lstEvents As System.Windows.Forms.ListBox
    Friend WithEvents picCapture As System.Windows.Forms.PictureBox
    Friend WithEvents grpEvents As System.Windows.Forms.GroupBox
    Friend WithEvents chkAnalyseAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDuration As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtXSLFile As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtStart As System.Windows.Forms.TextBox
    Friend WithEvents btnXSLFile As System.Windows.Forms.Button
    Friend WithEvents txtOutput As System.Windows.Forms.TextBox
    Friend WithEvents btnOutput As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnM1553Filter As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnA429Filter As System.Windows.Forms.Button
    Friend WithEvents btnA717Filter As System.Windows.Forms.Button
    Friend WithEvents grpA717Filter As System.Windows.Forms.GroupBox
    Friend WithEvents grpM1553Filter As System.Windows.Forms.GroupBox
    Friend WithEvents grpA429Filter As System.Windows.Forms.GroupBox
    Friend WithEvents grpTiming As System.Windows.Forms.GroupBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.tabLog = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.pnlLogFileInfo = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblCreated = New System.Windows.Forms.Label
        Me.lblFileSize = New System.Windows.Forms.Label
        Me.lblDuration = New System.Windows.Forms.Label
        Me.lblDeviceID = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboLogFile = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnLogFile = New System.Windows.Forms.Button
        Me.txtOutputFile = New System.Windows.Forms.TextBox
        Me.btnOutputFile = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.tabOptions = New System.Windows.Forms.TabPage
        Me.chkUsePackageDef = New System.Windows.Forms.CheckBox
        Me.grpUsePackageDef = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.cboPackageFile = New System.Windows.Forms.ComboBox
        Me.btnPackageFile = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtSampleRate = New System.Windows.Forms.TextBox
        Me.optCVTypeAll = New System.Windows.Forms.RadioButton
        Me.optCVTypeSampled = New System.Windows.Forms.RadioButton
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.chkMsgNo = New System.Windows.Forms.CheckBox
        Me.chkChannelNo = New System.Windows.Forms.CheckBox
        Me.chkMsgCount = New System.Windows.Forms.CheckBox
        Me.tabTime = New System.Windows.Forms.TabPage
        Me.grpEvents = New System.Windows.Forms.GroupBox
        Me.picCapture = New System.Windows.Forms.PictureBox
        Me.lstEvents = New System.Windows.Forms.ListBox
        Me.txtEventFile = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.btnEventFileBrowse = New System.Windows.Forms.Button
        Me.Label25 = New System.Windows.Forms.Label
        Me.grpTiming = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtStart = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDuration = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkAnalyseAll = New System.Windows.Forms.CheckBox
        Me.tabTools = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnTransform = New System.Windows.Forms.Button
        Me.btnXMLFile = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtXMLFile = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtXSLFile = New System.Windows.Forms.TextBox
        Me.txtOutput = New System.Windows.Forms.TextBox
        Me.btnXSLFile = New System.Windows.Forms.Button
        Me.btnOutput = New System.Windows.Forms.Button
        Me.tabFilter = New System.Windows.Forms.TabPage
        Me.grpA717Filter = New System.Windows.Forms.GroupBox
        Me.btnA717Filter = New System.Windows.Forms.Button
        Me.grpM1553Filter = New System.Windows.Forms.GroupBox
        Me.btnM1553Filter = New System.Windows.Forms.Button
        Me.chkIncomplete = New System.Windows.Forms.CheckBox
        Me.chkModeCodes = New System.Windows.Forms.CheckBox
        Me.grpA429Filter = New System.Windows.Forms.GroupBox
        Me.btnA429Filter = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabLog.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.pnlLogFileInfo.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.grpUsePackageDef.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tabTime.SuspendLayout()
        Me.grpEvents.SuspendLayout()
        Me.grpTiming.SuspendLayout()
        Me.tabTools.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.tabFilter.SuspendLayout()
        Me.grpA717Filter.SuspendLayout()
        Me.grpM1553Filter.SuspendLayout()
        Me.grpA429Filter.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(160, 328)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 15
        Me.btnOK.Text = "Process..."
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(248, 328)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "Cancel"
        '
        'tabLog
        '
        Me.tabLog.Controls.Add(Me.tabGeneral)
        Me.tabLog.Controls.Add(Me.tabOptions)
        Me.tabLog.Controls.Add(Me.tabTime)
        Me.tabLog.Controls.Add(Me.tabFilter)
        Me.tabLog.Controls.Add(Me.tabTools)
        Me.tabLog.Location = New System.Drawing.Point(8, 8)
        Me.tabLog.Name = "tabLog"
        Me.tabLog.SelectedIndex = 0
        Me.tabLog.Size = New System.Drawing.Size(320, 312)
        Me.tabLog.TabIndex = 17
        '
        'tabGeneral
        '
        Me.tabGeneral.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabGeneral.Controls.Add(Me.GroupBox3)
        Me.tabGeneral.Controls.Add(Me.cboLogFile)
        Me.tabGeneral.Controls.Add(Me.Label3)
        Me.tabGeneral.Controls.Add(Me.Label1)
        Me.tabGeneral.Controls.Add(Me.btnLogFile)
        Me.tabGeneral.Controls.Add(Me.txtOutputFile)
        Me.tabGeneral.Controls.Add(Me.btnOutputFile)
        Me.tabGeneral.Controls.Add(Me.Label2)
        Me.tabGeneral.Controls.Add(Me.Label18)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Size = New System.Drawing.Size(312, 286)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.pnlLogFileInfo)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(8, 128)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(296, 112)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Selected Log File Information"
        '
        'pnlLogFileInfo
        '
        Me.pnlLogFileInfo.Controls.Add(Me.Label6)
        Me.pnlLogFileInfo.Controls.Add(Me.Label10)
        Me.pnlLogFileInfo.Controls.Add(Me.Label13)
        Me.pnlLogFileInfo.Controls.Add(Me.Label14)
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Created: "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "File Size: "
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Duration: "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 16)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Device ID: "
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
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(264, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "No valid log file selected."
        '
        'cboLogFile
        '
        Me.cboLogFile.Location = New System.Drawing.Point(24, 48)
        Me.cboLogFile.Name = "cboLogFile"
        Me.cboLogFile.Size = New System.Drawing.Size(256, 21)
        Me.cboLogFile.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(296, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Select the log file you wish to convert for analysis..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Log File:"
        '
        'btnLogFile
        '
        Me.btnLogFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnLogFile.Location = New System.Drawing.Point(280, 48)
        Me.btnLogFile.Name = "btnLogFile"
        Me.btnLogFile.Size = New System.Drawing.Size(24, 20)
        Me.btnLogFile.TabIndex = 8
        Me.btnLogFile.Text = "..."
        '
        'txtOutputFile
        '
        Me.txtOutputFile.Location = New System.Drawing.Point(24, 96)
        Me.txtOutputFile.Name = "txtOutputFile"
        Me.txtOutputFile.Size = New System.Drawing.Size(256, 20)
        Me.txtOutputFile.TabIndex = 4
        Me.txtOutputFile.Text = ""
        '
        'btnOutputFile
        '
        Me.btnOutputFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOutputFile.Location = New System.Drawing.Point(280, 96)
        Me.btnOutputFile.Name = "btnOutputFile"
        Me.btnOutputFile.Size = New System.Drawing.Size(24, 20)
        Me.btnOutputFile.TabIndex = 7
        Me.btnOutputFile.Text = "..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(16, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "XML Output File:"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 248)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(296, 32)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "NOTE: Filter output where possible to reduce the resultant output file as these ca" & _
            "n become very large."
        '
        'tabOptions
        '
        Me.tabOptions.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabOptions.Controls.Add(Me.chkUsePackageDef)
        Me.tabOptions.Controls.Add(Me.grpUsePackageDef)
        Me.tabOptions.Controls.Add(Me.GroupBox5)
        Me.tabOptions.Controls.Add(Me.GroupBox4)
        Me.tabOptions.Location = New System.Drawing.Point(4, 22)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.Size = New System.Drawing.Size(312, 286)
        Me.tabOptions.TabIndex = 2
        Me.tabOptions.Text = "Options"
        '
        'chkUsePackageDef
        '
        Me.chkUsePackageDef.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkUsePackageDef.Location = New System.Drawing.Point(16, 216)
        Me.chkUsePackageDef.Name = "chkUsePackageDef"
        Me.chkUsePackageDef.Size = New System.Drawing.Size(136, 16)
        Me.chkUsePackageDef.TabIndex = 13
        Me.chkUsePackageDef.Text = "Use Package Definition"
        '
        'grpUsePackageDef
        '
        Me.grpUsePackageDef.Controls.Add(Me.Label21)
        Me.grpUsePackageDef.Controls.Add(Me.cboPackageFile)
        Me.grpUsePackageDef.Controls.Add(Me.btnPackageFile)
        Me.grpUsePackageDef.Enabled = False
        Me.grpUsePackageDef.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpUsePackageDef.Location = New System.Drawing.Point(8, 216)
        Me.grpUsePackageDef.Name = "grpUsePackageDef"
        Me.grpUsePackageDef.Size = New System.Drawing.Size(296, 56)
        Me.grpUsePackageDef.TabIndex = 17
        Me.grpUsePackageDef.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 27)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(73, 16)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "Package File:"
        '
        'cboPackageFile
        '
        Me.cboPackageFile.Location = New System.Drawing.Point(82, 24)
        Me.cboPackageFile.Name = "cboPackageFile"
        Me.cboPackageFile.Size = New System.Drawing.Size(182, 21)
        Me.cboPackageFile.TabIndex = 16
        '
        'btnPackageFile
        '
        Me.btnPackageFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPackageFile.Location = New System.Drawing.Point(264, 24)
        Me.btnPackageFile.Name = "btnPackageFile"
        Me.btnPackageFile.Size = New System.Drawing.Size(24, 20)
        Me.btnPackageFile.TabIndex = 15
        Me.btnPackageFile.Text = "..."
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.txtSampleRate)
        Me.GroupBox5.Controls.Add(Me.optCVTypeAll)
        Me.GroupBox5.Controls.Add(Me.optCVTypeSampled)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(296, 88)
        Me.GroupBox5.TabIndex = 16
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Conversion Type"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(264, 56)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(22, 16)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "sec"
        '
        'txtSampleRate
        '
        Me.txtSampleRate.Enabled = False
        Me.txtSampleRate.Location = New System.Drawing.Point(224, 53)
        Me.txtSampleRate.MaxLength = 8
        Me.txtSampleRate.Name = "txtSampleRate"
        Me.txtSampleRate.Size = New System.Drawing.Size(40, 20)
        Me.txtSampleRate.TabIndex = 1
        Me.txtSampleRate.Text = "600"
        '
        'optCVTypeAll
        '
        Me.optCVTypeAll.Checked = True
        Me.optCVTypeAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optCVTypeAll.Location = New System.Drawing.Point(24, 40)
        Me.optCVTypeAll.Name = "optCVTypeAll"
        Me.optCVTypeAll.Size = New System.Drawing.Size(72, 16)
        Me.optCVTypeAll.TabIndex = 0
        Me.optCVTypeAll.TabStop = True
        Me.optCVTypeAll.Text = "All"
        '
        'optCVTypeSampled
        '
        Me.optCVTypeSampled.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optCVTypeSampled.Location = New System.Drawing.Point(24, 56)
        Me.optCVTypeSampled.Name = "optCVTypeSampled"
        Me.optCVTypeSampled.Size = New System.Drawing.Size(80, 16)
        Me.optCVTypeSampled.TabIndex = 0
        Me.optCVTypeSampled.Text = "Sampled"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(152, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 16)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Sample Rate:"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 21)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(272, 16)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "Select the conversion type:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.chkMsgNo)
        Me.GroupBox4.Controls.Add(Me.chkChannelNo)
        Me.GroupBox4.Controls.Add(Me.chkMsgCount)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(8, 104)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(296, 104)
        Me.GroupBox4.TabIndex = 15
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Conversion Format"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(272, 16)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Select data to include in the XML output file:"
        '
        'chkMsgNo
        '
        Me.chkMsgNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkMsgNo.Location = New System.Drawing.Point(24, 40)
        Me.chkMsgNo.Name = "chkMsgNo"
        Me.chkMsgNo.Size = New System.Drawing.Size(256, 16)
        Me.chkMsgNo.TabIndex = 14
        Me.chkMsgNo.Text = "Include message numbers"
        '
        'chkChannelNo
        '
        Me.chkChannelNo.Checked = True
        Me.chkChannelNo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChannelNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkChannelNo.Location = New System.Drawing.Point(24, 56)
        Me.chkChannelNo.Name = "chkChannelNo"
        Me.chkChannelNo.Size = New System.Drawing.Size(256, 16)
        Me.chkChannelNo.TabIndex = 14
        Me.chkChannelNo.Text = "Include channel number"
        '
        'chkMsgCount
        '
        Me.chkMsgCount.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkMsgCount.Location = New System.Drawing.Point(24, 72)
        Me.chkMsgCount.Name = "chkMsgCount"
        Me.chkMsgCount.Size = New System.Drawing.Size(256, 16)
        Me.chkMsgCount.TabIndex = 14
        Me.chkMsgCount.Text = "Include message count"
        '
        'tabTime
        '
        Me.tabTime.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabTime.Controls.Add(Me.grpEvents)
        Me.tabTime.Controls.Add(Me.grpTiming)
        Me.tabTime.Location = New System.Drawing.Point(4, 22)
        Me.tabTime.Name = "tabTime"
        Me.tabTime.Size = New System.Drawing.Size(312, 286)
        Me.tabTime.TabIndex = 4
        Me.tabTime.Text = "Time & Events"
        '
        'grpEvents
        '
        Me.grpEvents.Controls.Add(Me.picCapture)
        Me.grpEvents.Controls.Add(Me.lstEvents)
        Me.grpEvents.Controls.Add(Me.txtEventFile)
        Me.grpEvents.Controls.Add(Me.Label24)
        Me.grpEvents.Controls.Add(Me.btnEventFileBrowse)
        Me.grpEvents.Controls.Add(Me.Label25)
        Me.grpEvents.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpEvents.Location = New System.Drawing.Point(8, 96)
        Me.grpEvents.Name = "grpEvents"
        Me.grpEvents.Size = New System.Drawing.Size(296, 180)
        Me.grpEvents.TabIndex = 15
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
        'Label24
        '
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label24.Location = New System.Drawing.Point(16, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(56, 16)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = "Event File:"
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
        'Label25
        '
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label25.Location = New System.Drawing.Point(16, 59)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(56, 16)
        Me.Label25.TabIndex = 19
        Me.Label25.Text = "Events:"
        '
        'grpTiming
        '
        Me.grpTiming.Controls.Add(Me.Label4)
        Me.grpTiming.Controls.Add(Me.txtStart)
        Me.grpTiming.Controls.Add(Me.Label7)
        Me.grpTiming.Controls.Add(Me.txtDuration)
        Me.grpTiming.Controls.Add(Me.Label9)
        Me.grpTiming.Controls.Add(Me.Label8)
        Me.grpTiming.Controls.Add(Me.chkAnalyseAll)
        Me.grpTiming.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpTiming.Location = New System.Drawing.Point(8, 8)
        Me.grpTiming.Name = "grpTiming"
        Me.grpTiming.Size = New System.Drawing.Size(296, 77)
        Me.grpTiming.TabIndex = 14
        Me.grpTiming.TabStop = False
        Me.grpTiming.Text = "Time Filter"
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(144, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Start:"
        '
        'txtStart
        '
        Me.txtStart.Enabled = False
        Me.txtStart.Location = New System.Drawing.Point(192, 21)
        Me.txtStart.Name = "txtStart"
        Me.txtStart.Size = New System.Drawing.Size(56, 20)
        Me.txtStart.TabIndex = 12
        Me.txtStart.Text = "0"
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(256, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 16)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "sec"
        '
        'txtDuration
        '
        Me.txtDuration.Enabled = False
        Me.txtDuration.Location = New System.Drawing.Point(192, 45)
        Me.txtDuration.Name = "txtDuration"
        Me.txtDuration.Size = New System.Drawing.Size(56, 20)
        Me.txtDuration.TabIndex = 12
        Me.txtDuration.Text = "10"
        '
        'Label9
        '
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Location = New System.Drawing.Point(256, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 16)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "sec"
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Location = New System.Drawing.Point(144, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Duration:"
        '
        'chkAnalyseAll
        '
        Me.chkAnalyseAll.Checked = True
        Me.chkAnalyseAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAnalyseAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAnalyseAll.Location = New System.Drawing.Point(24, 21)
        Me.chkAnalyseAll.Name = "chkAnalyseAll"
        Me.chkAnalyseAll.Size = New System.Drawing.Size(83, 24)
        Me.chkAnalyseAll.TabIndex = 14
        Me.chkAnalyseAll.Text = "Analyse All"
        '
        'tabTools
        '
        Me.tabTools.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabTools.Controls.Add(Me.GroupBox6)
        Me.tabTools.Location = New System.Drawing.Point(4, 22)
        Me.tabTools.Name = "tabTools"
        Me.tabTools.Size = New System.Drawing.Size(312, 286)
        Me.tabTools.TabIndex = 3
        Me.tabTools.Text = "Tools"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.btnTransform)
        Me.GroupBox6.Controls.Add(Me.btnXMLFile)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.txtXMLFile)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.txtXSLFile)
        Me.GroupBox6.Controls.Add(Me.txtOutput)
        Me.GroupBox6.Controls.Add(Me.btnXSLFile)
        Me.GroupBox6.Controls.Add(Me.btnOutput)
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox6.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(296, 176)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "XML Transformation"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(272, 40)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Select a converted XML Log file, select a transformation style template and enter" & _
            " an output file name before transformation can begin."
        '
        'btnTransform
        '
        Me.btnTransform.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTransform.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTransform.Location = New System.Drawing.Point(200, 144)
        Me.btnTransform.Name = "btnTransform"
        Me.btnTransform.Size = New System.Drawing.Size(88, 23)
        Me.btnTransform.TabIndex = 14
        Me.btnTransform.Text = "Transform..."
        '
        'btnXMLFile
        '
        Me.btnXMLFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXMLFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnXMLFile.Location = New System.Drawing.Point(265, 64)
        Me.btnXMLFile.Name = "btnXMLFile"
        Me.btnXMLFile.Size = New System.Drawing.Size(22, 20)
        Me.btnXMLFile.TabIndex = 13
        Me.btnXMLFile.Text = "..."
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 16)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "XML File:"
        '
        'txtXMLFile
        '
        Me.txtXMLFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtXMLFile.Location = New System.Drawing.Point(80, 64)
        Me.txtXMLFile.Name = "txtXMLFile"
        Me.txtXMLFile.Size = New System.Drawing.Size(184, 20)
        Me.txtXMLFile.TabIndex = 5
        Me.txtXMLFile.Text = ""
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 90)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 16)
        Me.Label22.TabIndex = 8
        Me.Label22.Text = "XSL File:"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 114)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 16)
        Me.Label23.TabIndex = 9
        Me.Label23.Text = "Output File:"
        '
        'txtXSLFile
        '
        Me.txtXSLFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtXSLFile.Location = New System.Drawing.Point(80, 88)
        Me.txtXSLFile.Name = "txtXSLFile"
        Me.txtXSLFile.Size = New System.Drawing.Size(184, 20)
        Me.txtXSLFile.TabIndex = 6
        Me.txtXSLFile.Text = ""
        '
        'txtOutput
        '
        Me.txtOutput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOutput.Location = New System.Drawing.Point(80, 112)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.Size = New System.Drawing.Size(184, 20)
        Me.txtOutput.TabIndex = 7
        Me.txtOutput.Text = ""
        '
        'btnXSLFile
        '
        Me.btnXSLFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXSLFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnXSLFile.Location = New System.Drawing.Point(265, 88)
        Me.btnXSLFile.Name = "btnXSLFile"
        Me.btnXSLFile.Size = New System.Drawing.Size(22, 20)
        Me.btnXSLFile.TabIndex = 11
        Me.btnXSLFile.Text = "..."
        '
        'btnOutput
        '
        Me.btnOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOutput.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOutput.Location = New System.Drawing.Point(265, 112)
        Me.btnOutput.Name = "btnOutput"
        Me.btnOutput.Size = New System.Drawing.Size(22, 20)
        Me.btnOutput.TabIndex = 12
        Me.btnOutput.Text = "..."
        '
        'tabFilter
        '
        Me.tabFilter.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabFilter.Controls.Add(Me.grpA717Filter)
        Me.tabFilter.Controls.Add(Me.grpM1553Filter)
        Me.tabFilter.Controls.Add(Me.grpA429Filter)
        Me.tabFilter.Location = New System.Drawing.Point(4, 22)
        Me.tabFilter.Name = "tabFilter"
        Me.tabFilter.Size = New System.Drawing.Size(312, 286)
        Me.tabFilter.TabIndex = 1
        Me.tabFilter.Text = "Filter"
        '
        'grpA717Filter
        '
        Me.grpA717Filter.Controls.Add(Me.btnA717Filter)
        Me.grpA717Filter.Enabled = False
        Me.grpA717Filter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpA717Filter.Location = New System.Drawing.Point(8, 152)
        Me.grpA717Filter.Name = "grpA717Filter"
        Me.grpA717Filter.Size = New System.Drawing.Size(296, 48)
        Me.grpA717Filter.TabIndex = 14
        Me.grpA717Filter.TabStop = False
        Me.grpA717Filter.Text = "ARINC 717 Data Filter"
        '
        'btnA717Filter
        '
        Me.btnA717Filter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnA717Filter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnA717Filter.Location = New System.Drawing.Point(213, 17)
        Me.btnA717Filter.Name = "btnA717Filter"
        Me.btnA717Filter.Size = New System.Drawing.Size(72, 23)
        Me.btnA717Filter.TabIndex = 16
        Me.btnA717Filter.Text = "Filter..."
        '
        'grpM1553Filter
        '
        Me.grpM1553Filter.Controls.Add(Me.btnM1553Filter)
        Me.grpM1553Filter.Controls.Add(Me.chkIncomplete)
        Me.grpM1553Filter.Controls.Add(Me.chkModeCodes)
        Me.grpM1553Filter.Enabled = False
        Me.grpM1553Filter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpM1553Filter.Location = New System.Drawing.Point(8, 8)
        Me.grpM1553Filter.Name = "grpM1553Filter"
        Me.grpM1553Filter.Size = New System.Drawing.Size(296, 67)
        Me.grpM1553Filter.TabIndex = 13
        Me.grpM1553Filter.TabStop = False
        Me.grpM1553Filter.Text = "MIL-STD 1553 Data Filter"
        '
        'btnM1553Filter
        '
        Me.btnM1553Filter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnM1553Filter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnM1553Filter.Location = New System.Drawing.Point(213, 34)
        Me.btnM1553Filter.Name = "btnM1553Filter"
        Me.btnM1553Filter.Size = New System.Drawing.Size(72, 23)
        Me.btnM1553Filter.TabIndex = 15
        Me.btnM1553Filter.Text = "Filter..."
        '
        'chkIncomplete
        '
        Me.chkIncomplete.Checked = True
        Me.chkIncomplete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncomplete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkIncomplete.Location = New System.Drawing.Point(16, 24)
        Me.chkIncomplete.Name = "chkIncomplete"
        Me.chkIncomplete.Size = New System.Drawing.Size(184, 16)
        Me.chkIncomplete.TabIndex = 0
        Me.chkIncomplete.Text = "Include malformed/erroneous data"
        '
        'chkModeCodes
        '
        Me.chkModeCodes.Checked = True
        Me.chkModeCodes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkModeCodes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkModeCodes.Location = New System.Drawing.Point(16, 40)
        Me.chkModeCodes.Name = "chkModeCodes"
        Me.chkModeCodes.Size = New System.Drawing.Size(184, 16)
        Me.chkModeCodes.TabIndex = 0
        Me.chkModeCodes.Text = "Include mode codes"
        '
        'grpA429Filter
        '
        Me.grpA429Filter.Controls.Add(Me.btnA429Filter)
        Me.grpA429Filter.Enabled = False
        Me.grpA429Filter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpA429Filter.Location = New System.Drawing.Point(8, 88)
        Me.grpA429Filter.Name = "grpA429Filter"
        Me.grpA429Filter.Size = New System.Drawing.Size(296, 48)
        Me.grpA429Filter.TabIndex = 13
        Me.grpA429Filter.TabStop = False
        Me.grpA429Filter.Text = "ARINC 429 Data Filter"
        '
        'btnA429Filter
        '
        Me.btnA429Filter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnA429Filter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnA429Filter.Location = New System.Drawing.Point(213, 17)
        Me.btnA429Filter.Name = "btnA429Filter"
        Me.btnA429Filter.Size = New System.Drawing.Size(72, 23)
        Me.btnA429Filter.TabIndex = 16
        Me.btnA429Filter.Text = "Filter..."
        '
        'LogAnalysis
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(338, 360)
        Me.Controls.Add(Me.tabLog)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LogAnalysis"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Log File Analysis"
        Me.tabLog.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.pnlLogFileInfo.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        Me.grpUsePackageDef.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.tabTime.ResumeLayout(False)
        Me.grpEvents.ResumeLayout(False)
        Me.grpTiming.ResumeLayout(False)
        Me.tabTools.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.tabFilter.ResumeLayout(False)
        Me.grpA717Filter.ResumeLayout(False)
        Me.grpM1553Filter.ResumeLayout(False)
        Me.grpA429Filter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

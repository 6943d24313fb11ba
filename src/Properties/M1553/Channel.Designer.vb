Imports System.Resources

Namespace Properties.M1553
    Partial Class Channel

        Inherits Base

        Friend WithEvents tabProperty As System.Windows.Forms.TabControl
        Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents tabStatistics As System.Windows.Forms.TabPage
        Friend WithEvents grpChannelSettings As System.Windows.Forms.GroupBox
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents txtAmplitude As System.Windows.Forms.TextBox
        Friend WithEvents lblNumber As System.Windows.Forms.Label
        Friend WithEvents btnRefresh As System.Windows.Forms.Button
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents txtRTResponseTime As System.Windows.Forms.TextBox
        Friend WithEvents chkBusController As System.Windows.Forms.CheckBox
        Friend WithEvents chkRTEmulator As System.Windows.Forms.CheckBox
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents cboMCSubAddress As System.Windows.Forms.ComboBox
        Friend WithEvents Label7 As System.Windows.Forms.Label
        Friend WithEvents grpExtended As System.Windows.Forms.GroupBox
        Friend WithEvents chkEnableFastLinks As System.Windows.Forms.CheckBox
        Friend WithEvents tabNotes As System.Windows.Forms.TabPage
        Friend WithEvents ctlNotes As Zeus_UI_Comp.Properties.Notes
        Friend WithEvents grpChannelPolicy As System.Windows.Forms.GroupBox
        Friend WithEvents chkParityError As System.Windows.Forms.CheckBox
        Friend WithEvents chkManchesterError As System.Windows.Forms.CheckBox
        Friend WithEvents chkMissingStatusResponse As System.Windows.Forms.CheckBox
        Friend WithEvents chkStatusRespNotClear As System.Windows.Forms.CheckBox
        Friend WithEvents chkMsgErrorBitSet As System.Windows.Forms.CheckBox
        Friend WithEvents chkEnablePrimaryUSBPower As System.Windows.Forms.CheckBox
        Friend WithEvents imlIcon As System.Windows.Forms.ImageList
        Private components As System.ComponentModel.IContainer

        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Channel))
            Me.tabProperty = New System.Windows.Forms.TabControl()
            Me.tabGeneral = New System.Windows.Forms.TabPage()
            Me.grpChannelPolicy = New System.Windows.Forms.GroupBox()
            Me.chkParityError = New System.Windows.Forms.CheckBox()
            Me.chkManchesterError = New System.Windows.Forms.CheckBox()
            Me.chkMissingStatusResponse = New System.Windows.Forms.CheckBox()
            Me.chkStatusRespNotClear = New System.Windows.Forms.CheckBox()
            Me.chkMsgErrorBitSet = New System.Windows.Forms.CheckBox()
            Me.grpExtended = New System.Windows.Forms.GroupBox()
            Me.chkEnableFastLinks = New System.Windows.Forms.CheckBox()
            Me.chkEnablePrimaryUSBPower = New System.Windows.Forms.CheckBox()
            Me.grpChannelSettings = New System.Windows.Forms.GroupBox()
            Me.cboMCSubAddress = New System.Windows.Forms.ComboBox()
            Me.txtAmplitude = New System.Windows.Forms.TextBox()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.txtRTResponseTime = New System.Windows.Forms.TextBox()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.lblNumber = New System.Windows.Forms.Label()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.chkBusController = New System.Windows.Forms.CheckBox()
            Me.chkRTEmulator = New System.Windows.Forms.CheckBox()
            Me.tabStatistics = New System.Windows.Forms.TabPage()
            Me.btnRefresh = New System.Windows.Forms.Button()
            Me.tabNotes = New System.Windows.Forms.TabPage()
            Me.ctlNotes = New Zeus_UI_Comp.Properties.Notes()
            Me.imlIcon = New System.Windows.Forms.ImageList(Me.components)
            Me.tabProperty.SuspendLayout()
            Me.tabGeneral.SuspendLayout()
            Me.grpChannelPolicy.SuspendLayout()
            Me.grpExtended.SuspendLayout()
            Me.grpChannelSettings.SuspendLayout()
            Me.tabStatistics.SuspendLayout()
            Me.tabNotes.SuspendLayout()
            Me.SuspendLayout()
            '
            'tabProperty
            '
            Me.tabProperty.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.tabProperty.Controls.Add(Me.tabGeneral)
            Me.tabProperty.Controls.Add(Me.tabStatistics)
            Me.tabProperty.Controls.Add(Me.tabNotes)
            Me.tabProperty.Location = New System.Drawing.Point(8, 8)
            Me.tabProperty.Name = "tabProperty"
            Me.tabProperty.SelectedIndex = 0
            Me.tabProperty.Size = New System.Drawing.Size(344, 354)
            Me.tabProperty.TabIndex = 1
            Me.tabProperty.TabStop = False
            '
            'tabGeneral
            '
            Me.tabGeneral.BackColor = System.Drawing.SystemColors.ControlLightLight
            Me.tabGeneral.Controls.Add(Me.grpChannelPolicy)
            Me.tabGeneral.Controls.Add(Me.grpExtended)
            Me.tabGeneral.Controls.Add(Me.grpChannelSettings)
            Me.tabGeneral.Controls.Add(Me.lblNumber)
            Me.tabGeneral.Controls.Add(Me.Label1)
            Me.tabGeneral.Controls.Add(Me.chkBusController)
            Me.tabGeneral.Controls.Add(Me.chkRTEmulator)
            Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
            Me.tabGeneral.Name = "tabGeneral"
            Me.tabGeneral.Size = New System.Drawing.Size(336, 328)
            Me.tabGeneral.TabIndex = 0
            Me.tabGeneral.Text = "General"
            '
            'grpChannelPolicy
            '
            Me.grpChannelPolicy.Controls.Add(Me.chkParityError)
            Me.grpChannelPolicy.Controls.Add(Me.chkManchesterError)
            Me.grpChannelPolicy.Controls.Add(Me.chkMissingStatusResponse)
            Me.grpChannelPolicy.Controls.Add(Me.chkStatusRespNotClear)
            Me.grpChannelPolicy.Controls.Add(Me.chkMsgErrorBitSet)
            Me.grpChannelPolicy.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.grpChannelPolicy.Location = New System.Drawing.Point(16, 160)
            Me.grpChannelPolicy.Name = "grpChannelPolicy"
            Me.grpChannelPolicy.Size = New System.Drawing.Size(304, 80)
            Me.grpChannelPolicy.TabIndex = 5
            Me.grpChannelPolicy.TabStop = False
            Me.grpChannelPolicy.Text = "Channel Policy"
            '
            'chkParityError
            '
            Me.chkParityError.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.chkParityError.Location = New System.Drawing.Point(32, 24)
            Me.chkParityError.Name = "chkParityError"
            Me.chkParityError.Size = New System.Drawing.Size(104, 16)
            Me.chkParityError.TabIndex = 0
            Me.chkParityError.Tag = ""
            Me.chkParityError.Text = "Parity Error"
            '
            'chkManchesterError
            '
            Me.chkManchesterError.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.chkManchesterError.Location = New System.Drawing.Point(32, 40)
            Me.chkManchesterError.Name = "chkManchesterError"
            Me.chkManchesterError.Size = New System.Drawing.Size(104, 16)
            Me.chkManchesterError.TabIndex = 0
            Me.chkManchesterError.Tag = ""
            Me.chkManchesterError.Text = "Manchester Error"
            '
            'chkMissingStatusResponse
            '
            Me.chkMissingStatusResponse.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.chkMissingStatusResponse.Location = New System.Drawing.Point(32, 56)
            Me.chkMissingStatusResponse.Name = "chkMissingStatusResponse"
            Me.chkMissingStatusResponse.Size = New System.Drawing.Size(144, 16)
            Me.chkMissingStatusResponse.TabIndex = 0
            Me.chkMissingStatusResponse.Tag = ""
            Me.chkMissingStatusResponse.Text = "Missing Status Response"
            '
            'chkStatusRespNotClear
            '
            Me.chkStatusRespNotClear.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.chkStatusRespNotClear.Location = New System.Drawing.Point(160, 40)
            Me.chkStatusRespNotClear.Name = "chkStatusRespNotClear"
            Me.chkStatusRespNotClear.Size = New System.Drawing.Size(128, 16)
            Me.chkStatusRespNotClear.TabIndex = 0
            Me.chkStatusRespNotClear.Tag = ""
            Me.chkStatusRespNotClear.Text = "Status Resp. Not Clear"
            '
            'chkMsgErrorBitSet
            '
            Me.chkMsgErrorBitSet.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.chkMsgErrorBitSet.Location = New System.Drawing.Point(160, 24)
            Me.chkMsgErrorBitSet.Name = "chkMsgErrorBitSet"
            Me.chkMsgErrorBitSet.Size = New System.Drawing.Size(104, 16)
            Me.chkMsgErrorBitSet.TabIndex = 0
            Me.chkMsgErrorBitSet.Tag = ""
            Me.chkMsgErrorBitSet.Text = "Msg. Error Bit Set"
            '
            'grpExtended
            '
            Me.grpExtended.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.grpExtended.Controls.Add(Me.chkEnableFastLinks)
            Me.grpExtended.Controls.Add(Me.chkEnablePrimaryUSBPower)
            Me.grpExtended.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.grpExtended.Location = New System.Drawing.Point(16, 248)
            Me.grpExtended.Name = "grpExtended"
            Me.grpExtended.Size = New System.Drawing.Size(304, 64)
            Me.grpExtended.TabIndex = 1
            Me.grpExtended.TabStop = False
            Me.grpExtended.Text = "Extended Properties (080507 Only)"
            '
            'chkEnableFastLinks
            '
            Me.chkEnableFastLinks.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.chkEnableFastLinks.Location = New System.Drawing.Point(16, 37)
            Me.chkEnableFastLinks.Name = "chkEnableFastLinks"
            Me.chkEnableFastLinks.Size = New System.Drawing.Size(136, 16)
            Me.chkEnableFastLinks.TabIndex = 0
            Me.chkEnableFastLinks.Text = "Enable Fast Links"
            '
            'chkEnablePrimaryUSBPower
            '
            Me.chkEnablePrimaryUSBPower.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.chkEnablePrimaryUSBPower.Location = New System.Drawing.Point(16, 21)
            Me.chkEnablePrimaryUSBPower.Name = "chkEnablePrimaryUSBPower"
            Me.chkEnablePrimaryUSBPower.Size = New System.Drawing.Size(256, 16)
            Me.chkEnablePrimaryUSBPower.TabIndex = 0
            Me.chkEnablePrimaryUSBPower.Text = "Use Primary USB for Transceiver Power"
            '
            'grpChannelSettings
            '
            Me.grpChannelSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.grpChannelSettings.Controls.Add(Me.cboMCSubAddress)
            Me.grpChannelSettings.Controls.Add(Me.txtAmplitude)
            Me.grpChannelSettings.Controls.Add(Me.Label3)
            Me.grpChannelSettings.Controls.Add(Me.txtRTResponseTime)
            Me.grpChannelSettings.Controls.Add(Me.Label5)
            Me.grpChannelSettings.Controls.Add(Me.Label6)
            Me.grpChannelSettings.Controls.Add(Me.Label7)
            Me.grpChannelSettings.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.grpChannelSettings.Location = New System.Drawing.Point(16, 72)
            Me.grpChannelSettings.Name = "grpChannelSettings"
            Me.grpChannelSettings.Size = New System.Drawing.Size(304, 80)
            Me.grpChannelSettings.TabIndex = 0
            Me.grpChannelSettings.TabStop = False
            Me.grpChannelSettings.Text = "Channel Settings"
            '
            'cboMCSubAddress
            '
            Me.cboMCSubAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboMCSubAddress.Items.AddRange(New Object() {"0", "31"})
            Me.cboMCSubAddress.Location = New System.Drawing.Point(96, 48)
            Me.cboMCSubAddress.Name = "cboMCSubAddress"
            Me.cboMCSubAddress.Size = New System.Drawing.Size(48, 21)
            Me.cboMCSubAddress.TabIndex = 4
            '
            'txtAmplitude
            '
            Me.txtAmplitude.Enabled = False
            Me.txtAmplitude.Location = New System.Drawing.Point(96, 24)
            Me.txtAmplitude.MaxLength = 4
            Me.txtAmplitude.Name = "txtAmplitude"
            Me.txtAmplitude.Size = New System.Drawing.Size(32, 20)
            Me.txtAmplitude.TabIndex = 2
            Me.txtAmplitude.Text = ""
            '
            'Label3
            '
            Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.Label3.Location = New System.Drawing.Point(24, 27)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(64, 16)
            Me.Label3.TabIndex = 14
            Me.Label3.Text = "Amplitude:"
            Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
            '
            'txtRTResponseTime
            '
            Me.txtRTResponseTime.Location = New System.Drawing.Point(256, 24)
            Me.txtRTResponseTime.MaxLength = 4
            Me.txtRTResponseTime.Name = "txtRTResponseTime"
            Me.txtRTResponseTime.Size = New System.Drawing.Size(32, 20)
            Me.txtRTResponseTime.TabIndex = 3
            Me.txtRTResponseTime.Text = ""
            '
            'Label5
            '
            Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.Label5.Location = New System.Drawing.Point(152, 27)
            Me.Label5.Name = "Label5"
            Me.Label5.Size = New System.Drawing.Size(96, 16)
            Me.Label5.TabIndex = 14
            Me.Label5.Text = "RT Resp. Time:"
            Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
            '
            'Label6
            '
            Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.Label6.Location = New System.Drawing.Point(8, 51)
            Me.Label6.Name = "Label6"
            Me.Label6.Size = New System.Drawing.Size(80, 16)
            Me.Label6.TabIndex = 14
            Me.Label6.Text = "Mode Code SA:"
            Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
            '
            'Label7
            '
            Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.Label7.Location = New System.Drawing.Point(136, 27)
            Me.Label7.Name = "Label7"
            Me.Label7.Size = New System.Drawing.Size(11, 16)
            Me.Label7.TabIndex = 14
            Me.Label7.Text = "%"
            '
            'lblNumber
            '
            Me.lblNumber.AutoSize = True
            Me.lblNumber.Location = New System.Drawing.Point(88, 48)
            Me.lblNumber.Name = "lblNumber"
            Me.lblNumber.Size = New System.Drawing.Size(10, 16)
            Me.lblNumber.TabIndex = 1
            Me.lblNumber.Text = "0"
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Location = New System.Drawing.Point(24, 48)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(67, 16)
            Me.Label1.TabIndex = 0
            Me.Label1.Text = "Channel No:"
            '
            'chkBusController
            '
            Me.chkBusController.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.chkBusController.Location = New System.Drawing.Point(128, 48)
            Me.chkBusController.Name = "chkBusController"
            Me.chkBusController.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            Me.chkBusController.Size = New System.Drawing.Size(96, 16)
            Me.chkBusController.TabIndex = 0
            Me.chkBusController.Text = "Bus Controller:"
            '
            'chkRTEmulator
            '
            Me.chkRTEmulator.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.chkRTEmulator.Location = New System.Drawing.Point(232, 48)
            Me.chkRTEmulator.Name = "chkRTEmulator"
            Me.chkRTEmulator.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            Me.chkRTEmulator.Size = New System.Drawing.Size(88, 16)
            Me.chkRTEmulator.TabIndex = 1
            Me.chkRTEmulator.Text = "RT Emulator:"
            '
            'tabStatistics
            '
            Me.tabStatistics.BackColor = System.Drawing.SystemColors.ControlLightLight
            Me.tabStatistics.Controls.Add(Me.btnRefresh)
            Me.tabStatistics.Location = New System.Drawing.Point(4, 22)
            Me.tabStatistics.Name = "tabStatistics"
            Me.tabStatistics.Size = New System.Drawing.Size(336, 328)
            Me.tabStatistics.TabIndex = 2
            Me.tabStatistics.Text = "Statistics"
            '
            'btnRefresh
            '
            Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.btnRefresh.Location = New System.Drawing.Point(248, 296)
            Me.btnRefresh.Name = "btnRefresh"
            Me.btnRefresh.TabIndex = 1
            Me.btnRefresh.Text = "&Refresh"
            '
            'tabNotes
            '
            Me.tabNotes.BackColor = System.Drawing.SystemColors.ControlLightLight
            Me.tabNotes.Controls.Add(Me.ctlNotes)
            Me.tabNotes.Location = New System.Drawing.Point(4, 22)
            Me.tabNotes.Name = "tabNotes"
            Me.tabNotes.Size = New System.Drawing.Size(336, 328)
            Me.tabNotes.TabIndex = 1
            Me.tabNotes.Text = "Notes"
            '
            'ctlNotes
            '
            Me.ctlNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctlNotes.Comment = ""
            Me.ctlNotes.Location = New System.Drawing.Point(8, 48)
            Me.ctlNotes.Name = "ctlNotes"
            Me.ctlNotes.Size = New System.Drawing.Size(320, 272)
            Me.ctlNotes.TabIndex = 0
            '
            'imlIcon
            '
            Me.imlIcon.ImageSize = New System.Drawing.Size(32, 32)
            Me.imlIcon.ImageStream = CType(resources.GetObject("imlIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
            Me.imlIcon.TransparentColor = System.Drawing.Color.Magenta
            '
            'Channel
            '
            Me.ApplyButtonVisible = True
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.ClientSize = New System.Drawing.Size(362, 400)
            Me.Controls.Add(Me.tabProperty)
            Me.Name = "Channel"
            Me.Text = ""
            Me.TitlePanelVisible = True
            Me.Controls.SetChildIndex(Me.tabProperty, 0)
            Me.tabProperty.ResumeLayout(False)
            Me.tabGeneral.ResumeLayout(False)
            Me.grpChannelPolicy.ResumeLayout(False)
            Me.grpExtended.ResumeLayout(False)
            Me.grpChannelSettings.ResumeLayout(False)
            Me.tabStatistics.ResumeLayout(False)
            Me.tabNotes.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace

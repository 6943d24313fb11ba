Namespace Properties.A429
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Channel
    Inherits Base

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Channel))
        Me.tabProperty = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.grpChannelPolicy = New System.Windows.Forms.GroupBox
        Me.chkParityError = New System.Windows.Forms.CheckBox
        Me.chkBitCountError = New System.Windows.Forms.CheckBox
        Me.chkEncodingError = New System.Windows.Forms.CheckBox
        Me.chkEnabled = New System.Windows.Forms.CheckBox
        Me.grpExtended = New System.Windows.Forms.GroupBox
        Me.chkExtended50khz = New System.Windows.Forms.CheckBox
        Me.grpChannelSettings = New System.Windows.Forms.GroupBox
        Me.txtAmplitude = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboSpeed = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.grpChannelSpeed = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.optLow = New System.Windows.Forms.RadioButton
        Me.optHigh = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblNumber = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tabStatistics = New System.Windows.Forms.TabPage
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.tabNotes = New System.Windows.Forms.TabPage
        Me.ctlNotes = New Properties.Notes
        Me.imlIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.tabProperty.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.grpChannelPolicy.SuspendLayout()
        Me.grpExtended.SuspendLayout()
        Me.grpChannelSettings.SuspendLayout()
        Me.grpChannelSpeed.SuspendLayout()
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
        Me.tabGeneral.Controls.Add(Me.chkEnabled)
        Me.tabGeneral.Controls.Add(Me.grpExtended)
        Me.tabGeneral.Controls.Add(Me.grpChannelSettings)
        Me.tabGeneral.Controls.Add(Me.grpChannelSpeed)
        Me.tabGeneral.Controls.Add(Me.lblNumber)
        Me.tabGeneral.Controls.Add(Me.Label1)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Size = New System.Drawing.Size(336, 328)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
        '
        'grpChannelPolicy
        '
        Me.grpChannelPolicy.Controls.Add(Me.chkParityError)
        Me.grpChannelPolicy.Controls.Add(Me.chkBitCountError)
        Me.grpChannelPolicy.Controls.Add(Me.chkEncodingError)
        Me.grpChannelPolicy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpChannelPolicy.Location = New System.Drawing.Point(16, 72)
        Me.grpChannelPolicy.Name = "grpChannelPolicy"
        Me.grpChannelPolicy.Size = New System.Drawing.Size(304, 80)
        Me.grpChannelPolicy.TabIndex = 4
        Me.grpChannelPolicy.TabStop = False
        Me.grpChannelPolicy.Text = "Channel Policy"
        '
        'chkParityError
        '
        Me.chkParityError.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkParityError.Location = New System.Drawing.Point(32, 21)
        Me.chkParityError.Name = "chkParityError"
        Me.chkParityError.Size = New System.Drawing.Size(104, 16)
        Me.chkParityError.TabIndex = 0
        Me.chkParityError.Tag = ""
        Me.chkParityError.Text = "Parity Error"
        '
        'chkBitCountError
        '
        Me.chkBitCountError.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBitCountError.Location = New System.Drawing.Point(32, 37)
        Me.chkBitCountError.Name = "chkBitCountError"
        Me.chkBitCountError.Size = New System.Drawing.Size(104, 16)
        Me.chkBitCountError.TabIndex = 0
        Me.chkBitCountError.Tag = ""
        Me.chkBitCountError.Text = "Bitcount Error"
        '
        'chkEncodingError
        '
        Me.chkEncodingError.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkEncodingError.Location = New System.Drawing.Point(32, 53)
        Me.chkEncodingError.Name = "chkEncodingError"
        Me.chkEncodingError.Size = New System.Drawing.Size(104, 16)
        Me.chkEncodingError.TabIndex = 0
        Me.chkEncodingError.Tag = ""
        Me.chkEncodingError.Text = "Encoding Error"
        '
        'chkEnabled
        '
        Me.chkEnabled.Checked = True
        Me.chkEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnabled.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkEnabled.Location = New System.Drawing.Point(16, 296)
        Me.chkEnabled.Name = "chkEnabled"
        Me.chkEnabled.TabIndex = 3
        Me.chkEnabled.Text = "Enabled"
        '
        'grpExtended
        '
        Me.grpExtended.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpExtended.Controls.Add(Me.chkExtended50khz)
        Me.grpExtended.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpExtended.Location = New System.Drawing.Point(16, 216)
        Me.grpExtended.Name = "grpExtended"
        Me.grpExtended.Size = New System.Drawing.Size(304, 48)
        Me.grpExtended.TabIndex = 2
        Me.grpExtended.TabStop = False
        Me.grpExtended.Text = "Extended Properties (080507/8 Only)"
        '
        'chkExtended50khz
        '
        Me.chkExtended50khz.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkExtended50khz.Location = New System.Drawing.Point(16, 17)
        Me.chkExtended50khz.Name = "chkExtended50khz"
        Me.chkExtended50khz.Size = New System.Drawing.Size(256, 24)
        Me.chkExtended50khz.TabIndex = 0
        Me.chkExtended50khz.Text = "Operate at 50khz in high speed (Russian ARINC)"
        '
        'grpChannelSettings
        '
        Me.grpChannelSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpChannelSettings.Controls.Add(Me.txtAmplitude)
        Me.grpChannelSettings.Controls.Add(Me.Label3)
        Me.grpChannelSettings.Controls.Add(Me.Label5)
        Me.grpChannelSettings.Controls.Add(Me.cboSpeed)
        Me.grpChannelSettings.Controls.Add(Me.Label10)
        Me.grpChannelSettings.Controls.Add(Me.Label7)
        Me.grpChannelSettings.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpChannelSettings.Location = New System.Drawing.Point(16, 128)
        Me.grpChannelSettings.Name = "grpChannelSettings"
        Me.grpChannelSettings.Size = New System.Drawing.Size(304, 80)
        Me.grpChannelSettings.TabIndex = 1
        Me.grpChannelSettings.TabStop = False
        Me.grpChannelSettings.Text = "Channel Settings"
        '
        'txtAmplitude
        '
        Me.txtAmplitude.Location = New System.Drawing.Point(80, 45)
        Me.txtAmplitude.MaxLength = 3
        Me.txtAmplitude.Name = "txtAmplitude"
        Me.txtAmplitude.Size = New System.Drawing.Size(28, 20)
        Me.txtAmplitude.TabIndex = 1
        Me.txtAmplitude.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(16, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 16)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Amplitude:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(16, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Speed:"
        '
        'cboSpeed
        '
        Me.cboSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSpeed.Location = New System.Drawing.Point(80, 21)
        Me.cboSpeed.Name = "cboSpeed"
        Me.cboSpeed.Size = New System.Drawing.Size(64, 21)
        Me.cboSpeed.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.Location = New System.Drawing.Point(152, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 16)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "kbps"
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(112, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "%"
        '
        'grpChannelSpeed
        '
        Me.grpChannelSpeed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpChannelSpeed.Controls.Add(Me.Label2)
        Me.grpChannelSpeed.Controls.Add(Me.optLow)
        Me.grpChannelSpeed.Controls.Add(Me.optHigh)
        Me.grpChannelSpeed.Controls.Add(Me.Label4)
        Me.grpChannelSpeed.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpChannelSpeed.Location = New System.Drawing.Point(16, 72)
        Me.grpChannelSpeed.Name = "grpChannelSpeed"
        Me.grpChannelSpeed.Size = New System.Drawing.Size(304, 48)
        Me.grpChannelSpeed.TabIndex = 0
        Me.grpChannelSpeed.TabStop = False
        Me.grpChannelSpeed.Tag = "High"
        Me.grpChannelSpeed.Text = "Channel Speed"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(136, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Low Speed"
        '
        'optLow
        '
        Me.optLow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optLow.Location = New System.Drawing.Point(120, 24)
        Me.optLow.Name = "optLow"
        Me.optLow.Size = New System.Drawing.Size(16, 16)
        Me.optLow.TabIndex = 1
        '
        'optHigh
        '
        Me.optHigh.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optHigh.Location = New System.Drawing.Point(16, 24)
        Me.optHigh.Name = "optHigh"
        Me.optHigh.Size = New System.Drawing.Size(16, 16)
        Me.optHigh.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(32, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "High Speed"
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
        Me.imlIcon.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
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
        Me.grpChannelSpeed.ResumeLayout(False)
        Me.tabStatistics.ResumeLayout(False)
        Me.tabNotes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabProperty As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpChannelSpeed As System.Windows.Forms.GroupBox
    Friend WithEvents tabStatistics As System.Windows.Forms.TabPage
    Friend WithEvents grpChannelSettings As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboSpeed As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtAmplitude As System.Windows.Forms.TextBox
    Friend WithEvents optLow As System.Windows.Forms.RadioButton
    Friend WithEvents optHigh As System.Windows.Forms.RadioButton
    Friend WithEvents grpExtended As System.Windows.Forms.GroupBox
    Friend WithEvents chkExtended50khz As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Friend WithEvents ctlNotes As Properties.Notes
    Friend WithEvents chkEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents grpChannelPolicy As System.Windows.Forms.GroupBox
    Friend WithEvents chkParityError As System.Windows.Forms.CheckBox
    Friend WithEvents chkBitCountError As System.Windows.Forms.CheckBox
    Friend WithEvents chkEncodingError As System.Windows.Forms.CheckBox
    Friend WithEvents imlIcon As System.Windows.Forms.ImageList


End Class
End Namespace

Namespace Properties.A717
Partial Class Channel
#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)

    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tabProperty As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpChannelSpeed As System.Windows.Forms.GroupBox
    Friend WithEvents tabStatistics As System.Windows.Forms.TabPage
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Friend WithEvents ctlNotes As Zeus_UI_Comp.Properties.Notes
    Friend WithEvents chkEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents grpBarkerCodes As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboWordRate As System.Windows.Forms.ComboBox
    Friend WithEvents chkSyncPolicy As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblBarkerCode1 As System.Windows.Forms.Label
    Friend WithEvents txtBarkerCode1 As System.Windows.Forms.TextBox
    Friend WithEvents txtBarkerCode2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBarkerCode3 As System.Windows.Forms.TextBox
    Friend WithEvents txtBarkerCode4 As System.Windows.Forms.TextBox
    Friend WithEvents lblBarkerCode2 As System.Windows.Forms.Label
    Friend WithEvents lblBarkerCode3 As System.Windows.Forms.Label
    Friend WithEvents lblBarkerCode4 As System.Windows.Forms.Label
    Friend WithEvents lblTxChannelNote As System.Windows.Forms.Label
    Friend WithEvents imlIcon As System.Windows.Forms.ImageList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Channel))
        Me.tabProperty = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.chkEnabled = New System.Windows.Forms.CheckBox
        Me.grpChannelSpeed = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboWordRate = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkSyncPolicy = New System.Windows.Forms.CheckBox
        Me.lblNumber = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpBarkerCodes = New System.Windows.Forms.GroupBox
        Me.lblBarkerCode1 = New System.Windows.Forms.Label
        Me.txtBarkerCode1 = New System.Windows.Forms.TextBox
        Me.txtBarkerCode2 = New System.Windows.Forms.TextBox
        Me.txtBarkerCode3 = New System.Windows.Forms.TextBox
        Me.txtBarkerCode4 = New System.Windows.Forms.TextBox
        Me.lblBarkerCode2 = New System.Windows.Forms.Label
        Me.lblBarkerCode3 = New System.Windows.Forms.Label
        Me.lblBarkerCode4 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblTxChannelNote = New System.Windows.Forms.Label
        Me.tabStatistics = New System.Windows.Forms.TabPage
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.tabNotes = New System.Windows.Forms.TabPage
        Me.ctlNotes = New Zeus_UI_Comp.Properties.Notes
        Me.imlIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.tabProperty.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.grpChannelSpeed.SuspendLayout()
        Me.grpBarkerCodes.SuspendLayout()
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
        Me.tabGeneral.Controls.Add(Me.chkEnabled)
        Me.tabGeneral.Controls.Add(Me.grpChannelSpeed)
        Me.tabGeneral.Controls.Add(Me.lblNumber)
        Me.tabGeneral.Controls.Add(Me.Label1)
        Me.tabGeneral.Controls.Add(Me.grpBarkerCodes)
        Me.tabGeneral.Controls.Add(Me.lblTxChannelNote)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Size = New System.Drawing.Size(336, 328)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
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
        'grpChannelSpeed
        '
        Me.grpChannelSpeed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpChannelSpeed.Controls.Add(Me.Label2)
        Me.grpChannelSpeed.Controls.Add(Me.cboWordRate)
        Me.grpChannelSpeed.Controls.Add(Me.Label6)
        Me.grpChannelSpeed.Controls.Add(Me.chkSyncPolicy)
        Me.grpChannelSpeed.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpChannelSpeed.Location = New System.Drawing.Point(16, 72)
        Me.grpChannelSpeed.Name = "grpChannelSpeed"
        Me.grpChannelSpeed.Size = New System.Drawing.Size(304, 72)
        Me.grpChannelSpeed.TabIndex = 0
        Me.grpChannelSpeed.TabStop = False
        Me.grpChannelSpeed.Tag = "High"
        Me.grpChannelSpeed.Text = "Channel Speed"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Use Sync Policy:  "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboWordRate
        '
        Me.cboWordRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWordRate.Items.AddRange(New Object() {"32 wps", "64 wps", "96 wps", "128 wps", "192 wps", "256 wps", "384 wps", "512 wps", "768 wps", "1024 wps", "1536 wps", "2048 wps", "3072 wps", "4096 wps"})
        Me.cboWordRate.Location = New System.Drawing.Point(120, 24)
        Me.cboWordRate.Name = "cboWordRate"
        Me.cboWordRate.Size = New System.Drawing.Size(95, 21)
        Me.cboWordRate.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(24, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Word Rate:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkSyncPolicy
        '
        Me.chkSyncPolicy.Checked = True
        Me.chkSyncPolicy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSyncPolicy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSyncPolicy.Location = New System.Drawing.Point(117, 48)
        Me.chkSyncPolicy.Name = "chkSyncPolicy"
        Me.chkSyncPolicy.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkSyncPolicy.Size = New System.Drawing.Size(16, 16)
        Me.chkSyncPolicy.TabIndex = 9
        Me.chkSyncPolicy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'grpBarkerCodes
        '
        Me.grpBarkerCodes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBarkerCodes.Controls.Add(Me.lblBarkerCode1)
        Me.grpBarkerCodes.Controls.Add(Me.txtBarkerCode1)
        Me.grpBarkerCodes.Controls.Add(Me.txtBarkerCode2)
        Me.grpBarkerCodes.Controls.Add(Me.txtBarkerCode3)
        Me.grpBarkerCodes.Controls.Add(Me.txtBarkerCode4)
        Me.grpBarkerCodes.Controls.Add(Me.lblBarkerCode2)
        Me.grpBarkerCodes.Controls.Add(Me.lblBarkerCode3)
        Me.grpBarkerCodes.Controls.Add(Me.lblBarkerCode4)
        Me.grpBarkerCodes.Controls.Add(Me.Label23)
        Me.grpBarkerCodes.Controls.Add(Me.Label25)
        Me.grpBarkerCodes.Controls.Add(Me.Label26)
        Me.grpBarkerCodes.Controls.Add(Me.Label27)
        Me.grpBarkerCodes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpBarkerCodes.Location = New System.Drawing.Point(16, 152)
        Me.grpBarkerCodes.Name = "grpBarkerCodes"
        Me.grpBarkerCodes.Size = New System.Drawing.Size(304, 136)
        Me.grpBarkerCodes.TabIndex = 0
        Me.grpBarkerCodes.TabStop = False
        Me.grpBarkerCodes.Tag = "High"
        Me.grpBarkerCodes.Text = "Barker Codes"
        '
        'lblBarkerCode1
        '
        Me.lblBarkerCode1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblBarkerCode1.Location = New System.Drawing.Point(160, 26)
        Me.lblBarkerCode1.Name = "lblBarkerCode1"
        Me.lblBarkerCode1.Size = New System.Drawing.Size(88, 16)
        Me.lblBarkerCode1.TabIndex = 12
        Me.lblBarkerCode1.Text = "0000 0000 0000"
        '
        'txtBarkerCode1
        '
        Me.txtBarkerCode1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBarkerCode1.Location = New System.Drawing.Point(120, 22)
        Me.txtBarkerCode1.MaxLength = 3
        Me.txtBarkerCode1.Name = "txtBarkerCode1"
        Me.txtBarkerCode1.Size = New System.Drawing.Size(32, 20)
        Me.txtBarkerCode1.TabIndex = 4
        Me.txtBarkerCode1.Text = "000"
        '
        'txtBarkerCode2
        '
        Me.txtBarkerCode2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBarkerCode2.Location = New System.Drawing.Point(120, 46)
        Me.txtBarkerCode2.MaxLength = 3
        Me.txtBarkerCode2.Name = "txtBarkerCode2"
        Me.txtBarkerCode2.Size = New System.Drawing.Size(32, 20)
        Me.txtBarkerCode2.TabIndex = 11
        Me.txtBarkerCode2.Text = "000"
        '
        'txtBarkerCode3
        '
        Me.txtBarkerCode3.Location = New System.Drawing.Point(120, 70)
        Me.txtBarkerCode3.MaxLength = 3
        Me.txtBarkerCode3.Name = "txtBarkerCode3"
        Me.txtBarkerCode3.Size = New System.Drawing.Size(32, 20)
        Me.txtBarkerCode3.TabIndex = 14
        Me.txtBarkerCode3.Text = "000"
        '
        'txtBarkerCode4
        '
        Me.txtBarkerCode4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBarkerCode4.Location = New System.Drawing.Point(120, 94)
        Me.txtBarkerCode4.MaxLength = 3
        Me.txtBarkerCode4.Name = "txtBarkerCode4"
        Me.txtBarkerCode4.Size = New System.Drawing.Size(32, 20)
        Me.txtBarkerCode4.TabIndex = 15
        Me.txtBarkerCode4.Text = "000"
        '
        'lblBarkerCode2
        '
        Me.lblBarkerCode2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblBarkerCode2.Location = New System.Drawing.Point(160, 50)
        Me.lblBarkerCode2.Name = "lblBarkerCode2"
        Me.lblBarkerCode2.Size = New System.Drawing.Size(88, 16)
        Me.lblBarkerCode2.TabIndex = 13
        Me.lblBarkerCode2.Text = "0000 0000 0000"
        '
        'lblBarkerCode3
        '
        Me.lblBarkerCode3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblBarkerCode3.Location = New System.Drawing.Point(160, 74)
        Me.lblBarkerCode3.Name = "lblBarkerCode3"
        Me.lblBarkerCode3.Size = New System.Drawing.Size(88, 16)
        Me.lblBarkerCode3.TabIndex = 10
        Me.lblBarkerCode3.Text = "0000 0000 0000"
        '
        'lblBarkerCode4
        '
        Me.lblBarkerCode4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblBarkerCode4.Location = New System.Drawing.Point(160, 98)
        Me.lblBarkerCode4.Name = "lblBarkerCode4"
        Me.lblBarkerCode4.Size = New System.Drawing.Size(88, 16)
        Me.lblBarkerCode4.TabIndex = 6
        Me.lblBarkerCode4.Text = "0000 0000 0000"
        '
        'Label23
        '
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label23.Location = New System.Drawing.Point(24, 25)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 16)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "Sub Frame 1:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label25.Location = New System.Drawing.Point(24, 49)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(88, 16)
        Me.Label25.TabIndex = 7
        Me.Label25.Text = "Sub Frame 2:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label26.Location = New System.Drawing.Point(24, 73)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(88, 16)
        Me.Label26.TabIndex = 9
        Me.Label26.Text = "Sub Frame 3:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label27.Location = New System.Drawing.Point(24, 97)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(88, 16)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "Sub Frame 4:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTxChannelNote
        '
        Me.lblTxChannelNote.Location = New System.Drawing.Point(24, 72)
        Me.lblTxChannelNote.Name = "lblTxChannelNote"
        Me.lblTxChannelNote.Size = New System.Drawing.Size(288, 40)
        Me.lblTxChannelNote.TabIndex = 4
        Me.lblTxChannelNote.Text = "For ARINC 573/717 Tx channel settings go to the corresponding Tx Set properties." & _
            ""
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
        Me.grpChannelSpeed.ResumeLayout(False)
        Me.grpBarkerCodes.ResumeLayout(False)
        Me.tabStatistics.ResumeLayout(False)
        Me.tabNotes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace

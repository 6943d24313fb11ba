Namespace Properties.M1553

Partial Class RT

   'Form overrides dispose to clean up the component list.
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      If disposing AndAlso components IsNot Nothing Then
         components.Dispose()
      End If
      MyBase.Dispose(disposing)
   End Sub

   Friend WithEvents tabProperty As System.Windows.Forms.TabControl
   Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
   Friend WithEvents Label1 As System.Windows.Forms.Label
   Friend WithEvents tabStatistics As System.Windows.Forms.TabPage
   Friend WithEvents lblNumber As System.Windows.Forms.Label
   Friend WithEvents btnRefresh As System.Windows.Forms.Button
   Friend WithEvents grpEmulationSettings As System.Windows.Forms.GroupBox
   Friend WithEvents chkStatus8 As System.Windows.Forms.CheckBox
   Friend WithEvents chkStatus9 As System.Windows.Forms.CheckBox
   Friend WithEvents chkStatus10 As System.Windows.Forms.CheckBox
   Friend WithEvents chkStatus11 As System.Windows.Forms.CheckBox
   Friend WithEvents chkStatus1 As System.Windows.Forms.CheckBox
   Friend WithEvents chkStatus2 As System.Windows.Forms.CheckBox
   Friend WithEvents chkStatus3 As System.Windows.Forms.CheckBox
   Friend WithEvents chkStatus4 As System.Windows.Forms.CheckBox
   Friend WithEvents chkStatus5 As System.Windows.Forms.CheckBox
   Friend WithEvents chkStatus6 As System.Windows.Forms.CheckBox
   Friend WithEvents chkStatus7 As System.Windows.Forms.CheckBox
   Friend WithEvents optAB As System.Windows.Forms.RadioButton
   Friend WithEvents optA As System.Windows.Forms.RadioButton
   Friend WithEvents optB As System.Windows.Forms.RadioButton
   Friend WithEvents Label2 As System.Windows.Forms.Label
   Friend WithEvents chkEmulated As System.Windows.Forms.CheckBox
   Friend WithEvents Label3 As System.Windows.Forms.Label
   Friend WithEvents tabNotes As System.Windows.Forms.TabPage
   Friend WithEvents ctlNotes As Zeus_UI_Comp.Properties.Notes
   Friend WithEvents Label4 As System.Windows.Forms.Label
   Friend WithEvents lblChannel As System.Windows.Forms.Label
   Friend WithEvents imlIcon As ImageList
   Friend WithEvents Label5 As System.Windows.Forms.Label
   Friend WithEvents chkAcceptDBC As System.Windows.Forms.CheckBox
   Friend WithEvents cboWrapAroundSA As System.Windows.Forms.ComboBox
   Friend WithEvents Label6 As System.Windows.Forms.Label

   'Required by the Windows Form Designer
   Private components As System.ComponentModel.IContainer

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container()
      Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RT))
      Me.tabProperty = New System.Windows.Forms.TabControl()
      Me.tabGeneral = New System.Windows.Forms.TabPage()
      Me.lblChannel = New System.Windows.Forms.Label()
      Me.Label4 = New System.Windows.Forms.Label()
      Me.chkEmulated = New System.Windows.Forms.CheckBox()
      Me.grpEmulationSettings = New System.Windows.Forms.GroupBox()
      Me.cboWrapAroundSA = New System.Windows.Forms.ComboBox()
      Me.chkAcceptDBC = New System.Windows.Forms.CheckBox()
      Me.Label2 = New System.Windows.Forms.Label()
      Me.chkStatus8 = New System.Windows.Forms.CheckBox()
      Me.chkStatus9 = New System.Windows.Forms.CheckBox()
      Me.chkStatus10 = New System.Windows.Forms.CheckBox()
      Me.chkStatus11 = New System.Windows.Forms.CheckBox()
      Me.chkStatus1 = New System.Windows.Forms.CheckBox()
      Me.chkStatus2 = New System.Windows.Forms.CheckBox()
      Me.chkStatus3 = New System.Windows.Forms.CheckBox()
      Me.chkStatus4 = New System.Windows.Forms.CheckBox()
      Me.chkStatus5 = New System.Windows.Forms.CheckBox()
      Me.chkStatus6 = New System.Windows.Forms.CheckBox()
      Me.chkStatus7 = New System.Windows.Forms.CheckBox()
      Me.optAB = New System.Windows.Forms.RadioButton()
      Me.optA = New System.Windows.Forms.RadioButton()
      Me.optB = New System.Windows.Forms.RadioButton()
      Me.Label3 = New System.Windows.Forms.Label()
      Me.Label5 = New System.Windows.Forms.Label()
      Me.Label6 = New System.Windows.Forms.Label()
      Me.lblNumber = New System.Windows.Forms.Label()
      Me.Label1 = New System.Windows.Forms.Label()
      Me.tabStatistics = New System.Windows.Forms.TabPage()
      Me.btnRefresh = New System.Windows.Forms.Button()
      Me.tabNotes = New System.Windows.Forms.TabPage()
      Me.ctlNotes = New Zeus_UI_Comp.Properties.Notes()
      Me.imlIcon = New System.Windows.Forms.ImageList(Me.components)
      Me.tabProperty.SuspendLayout()
      Me.tabGeneral.SuspendLayout()
      Me.grpEmulationSettings.SuspendLayout()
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
      Me.tabGeneral.Controls.Add(Me.lblChannel)
      Me.tabGeneral.Controls.Add(Me.Label4)
      Me.tabGeneral.Controls.Add(Me.chkEmulated)
      Me.tabGeneral.Controls.Add(Me.grpEmulationSettings)
      Me.tabGeneral.Controls.Add(Me.lblNumber)
      Me.tabGeneral.Controls.Add(Me.Label1)
      Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
      Me.tabGeneral.Name = "tabGeneral"
      Me.tabGeneral.Size = New System.Drawing.Size(336, 328)
      Me.tabGeneral.TabIndex = 0
      Me.tabGeneral.Text = "General"
      '
      'lblChannel
      '
      Me.lblChannel.AutoSize = True
      Me.lblChannel.Location = New System.Drawing.Point(64, 64)
      Me.lblChannel.Name = "lblChannel"
      Me.lblChannel.Size = New System.Drawing.Size(10, 16)
      Me.lblChannel.TabIndex = 3
      Me.lblChannel.Text = "0"
      '
      'Label4
      '
      Me.Label4.AutoSize = True
      Me.Label4.Location = New System.Drawing.Point(16, 64)
      Me.Label4.Name = "Label4"
      Me.Label4.Size = New System.Drawing.Size(50, 16)
      Me.Label4.TabIndex = 2
      Me.Label4.Text = "Channel:"
      '
      'chkEmulated
      '
      Me.chkEmulated.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.chkEmulated.Location = New System.Drawing.Point(26, 83)
      Me.chkEmulated.Name = "chkEmulated"
      Me.chkEmulated.Size = New System.Drawing.Size(16, 24)
      Me.chkEmulated.TabIndex = 0
      '
      'grpEmulationSettings
      '
      Me.grpEmulationSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.grpEmulationSettings.Controls.Add(Me.cboWrapAroundSA)
      Me.grpEmulationSettings.Controls.Add(Me.chkAcceptDBC)
      Me.grpEmulationSettings.Controls.Add(Me.Label2)
      Me.grpEmulationSettings.Controls.Add(Me.chkStatus8)
      Me.grpEmulationSettings.Controls.Add(Me.chkStatus9)
      Me.grpEmulationSettings.Controls.Add(Me.chkStatus10)
      Me.grpEmulationSettings.Controls.Add(Me.chkStatus11)
      Me.grpEmulationSettings.Controls.Add(Me.chkStatus1)
      Me.grpEmulationSettings.Controls.Add(Me.chkStatus2)
      Me.grpEmulationSettings.Controls.Add(Me.chkStatus3)
      Me.grpEmulationSettings.Controls.Add(Me.chkStatus4)
      Me.grpEmulationSettings.Controls.Add(Me.chkStatus5)
      Me.grpEmulationSettings.Controls.Add(Me.chkStatus6)
      Me.grpEmulationSettings.Controls.Add(Me.chkStatus7)
      Me.grpEmulationSettings.Controls.Add(Me.optAB)
      Me.grpEmulationSettings.Controls.Add(Me.optA)
      Me.grpEmulationSettings.Controls.Add(Me.optB)
      Me.grpEmulationSettings.Controls.Add(Me.Label3)
      Me.grpEmulationSettings.Controls.Add(Me.Label5)
      Me.grpEmulationSettings.Controls.Add(Me.Label6)
      Me.grpEmulationSettings.Enabled = False
      Me.grpEmulationSettings.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.grpEmulationSettings.Location = New System.Drawing.Point(16, 88)
      Me.grpEmulationSettings.Name = "grpEmulationSettings"
      Me.grpEmulationSettings.Size = New System.Drawing.Size(304, 224)
      Me.grpEmulationSettings.TabIndex = 1
      Me.grpEmulationSettings.TabStop = False
      Me.grpEmulationSettings.Text = "      Emulate RT"
      '
      'cboWrapAroundSA
      '
      Me.cboWrapAroundSA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.cboWrapAroundSA.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"})
      Me.cboWrapAroundSA.Location = New System.Drawing.Point(112, 191)
      Me.cboWrapAroundSA.Name = "cboWrapAroundSA"
      Me.cboWrapAroundSA.Size = New System.Drawing.Size(56, 21)
      Me.cboWrapAroundSA.TabIndex = 24
      '
      'chkAcceptDBC
      '
      Me.chkAcceptDBC.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.chkAcceptDBC.Location = New System.Drawing.Point(184, 191)
      Me.chkAcceptDBC.Name = "chkAcceptDBC"
      Me.chkAcceptDBC.Size = New System.Drawing.Size(88, 24)
      Me.chkAcceptDBC.TabIndex = 23
      Me.chkAcceptDBC.Text = "Accept DBC"
      '
      'Label2
      '
      Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.Label2.Location = New System.Drawing.Point(16, 58)
      Me.Label2.Name = "Label2"
      Me.Label2.Size = New System.Drawing.Size(100, 16)
      Me.Label2.TabIndex = 22
      Me.Label2.Text = "Status Word:"
      '
      'chkStatus8
      '
      Me.chkStatus8.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.chkStatus8.Location = New System.Drawing.Point(152, 90)
      Me.chkStatus8.Name = "chkStatus8"
      Me.chkStatus8.Size = New System.Drawing.Size(120, 16)
      Me.chkStatus8.TabIndex = 10
      Me.chkStatus8.Text = "Busy"
      '
      'chkStatus9
      '
      Me.chkStatus9.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.chkStatus9.Location = New System.Drawing.Point(152, 106)
      Me.chkStatus9.Name = "chkStatus9"
      Me.chkStatus9.Size = New System.Drawing.Size(120, 16)
      Me.chkStatus9.TabIndex = 11
      Me.chkStatus9.Text = "Subsystem Flag"
      '
      'chkStatus10
      '
      Me.chkStatus10.Enabled = False
      Me.chkStatus10.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.chkStatus10.Location = New System.Drawing.Point(152, 122)
      Me.chkStatus10.Name = "chkStatus10"
      Me.chkStatus10.Size = New System.Drawing.Size(120, 16)
      Me.chkStatus10.TabIndex = 12
      Me.chkStatus10.Text = "DBC Acceptance"
      '
      'chkStatus11
      '
      Me.chkStatus11.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.chkStatus11.Location = New System.Drawing.Point(152, 138)
      Me.chkStatus11.Name = "chkStatus11"
      Me.chkStatus11.Size = New System.Drawing.Size(120, 16)
      Me.chkStatus11.TabIndex = 13
      Me.chkStatus11.Text = "Terminal Flag"
      '
      'chkStatus1
      '
      Me.chkStatus1.Enabled = False
      Me.chkStatus1.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.chkStatus1.Location = New System.Drawing.Point(24, 74)
      Me.chkStatus1.Name = "chkStatus1"
      Me.chkStatus1.Size = New System.Drawing.Size(128, 16)
      Me.chkStatus1.TabIndex = 3
      Me.chkStatus1.Text = "Message Error"
      '
      'chkStatus2
      '
      Me.chkStatus2.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.chkStatus2.Location = New System.Drawing.Point(24, 90)
      Me.chkStatus2.Name = "chkStatus2"
      Me.chkStatus2.Size = New System.Drawing.Size(128, 16)
      Me.chkStatus2.TabIndex = 4
      Me.chkStatus2.Text = "Instrumentation"
      '
      'chkStatus3
      '
      Me.chkStatus3.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.chkStatus3.Location = New System.Drawing.Point(24, 106)
      Me.chkStatus3.Name = "chkStatus3"
      Me.chkStatus3.Size = New System.Drawing.Size(128, 16)
      Me.chkStatus3.TabIndex = 5
      Me.chkStatus3.Text = "Service Request"
      '
      'chkStatus4
      '
      Me.chkStatus4.Enabled = False
      Me.chkStatus4.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.chkStatus4.Location = New System.Drawing.Point(24, 122)
      Me.chkStatus4.Name = "chkStatus4"
      Me.chkStatus4.Size = New System.Drawing.Size(128, 16)
      Me.chkStatus4.TabIndex = 6
      Me.chkStatus4.Text = "Reserved 1"
      '
      'chkStatus5
      '
      Me.chkStatus5.Enabled = False
      Me.chkStatus5.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.chkStatus5.Location = New System.Drawing.Point(24, 138)
      Me.chkStatus5.Name = "chkStatus5"
      Me.chkStatus5.Size = New System.Drawing.Size(128, 16)
      Me.chkStatus5.TabIndex = 7
      Me.chkStatus5.Text = "Reserved 2"
      '
      'chkStatus6
      '
      Me.chkStatus6.Enabled = False
      Me.chkStatus6.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.chkStatus6.Location = New System.Drawing.Point(24, 154)
      Me.chkStatus6.Name = "chkStatus6"
      Me.chkStatus6.Size = New System.Drawing.Size(128, 16)
      Me.chkStatus6.TabIndex = 8
      Me.chkStatus6.Text = "Reserved 3 "
      '
      'chkStatus7
      '
      Me.chkStatus7.Enabled = False
      Me.chkStatus7.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.chkStatus7.Location = New System.Drawing.Point(152, 74)
      Me.chkStatus7.Name = "chkStatus7"
      Me.chkStatus7.Size = New System.Drawing.Size(120, 16)
      Me.chkStatus7.TabIndex = 9
      Me.chkStatus7.Text = "Broadcast Received"
      '
      'optAB
      '
      Me.optAB.Checked = True
      Me.optAB.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.optAB.Location = New System.Drawing.Point(24, 37)
      Me.optAB.Name = "optAB"
      Me.optAB.Size = New System.Drawing.Size(80, 16)
      Me.optAB.TabIndex = 0
      Me.optAB.TabStop = True
      Me.optAB.Text = "Both A && B"
      '
      'optA
      '
      Me.optA.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.optA.Location = New System.Drawing.Point(112, 37)
      Me.optA.Name = "optA"
      Me.optA.Size = New System.Drawing.Size(80, 16)
      Me.optA.TabIndex = 1
      Me.optA.Text = "Bus A Only"
      '
      'optB
      '
      Me.optB.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.optB.Location = New System.Drawing.Point(200, 37)
      Me.optB.Name = "optB"
      Me.optB.Size = New System.Drawing.Size(88, 16)
      Me.optB.TabIndex = 2
      Me.optB.Text = "Bus B Only"
      '
      'Label3
      '
      Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.Label3.Location = New System.Drawing.Point(16, 21)
      Me.Label3.Name = "Label3"
      Me.Label3.Size = New System.Drawing.Size(100, 16)
      Me.Label3.TabIndex = 22
      Me.Label3.Text = "Emulated Bus:"
      '
      'Label5
      '
      Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.Label5.Location = New System.Drawing.Point(16, 178)
      Me.Label5.Name = "Label5"
      Me.Label5.Size = New System.Drawing.Size(100, 16)
      Me.Label5.TabIndex = 22
      Me.Label5.Text = "Parameters:"
      '
      'Label6
      '
      Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.Label6.Location = New System.Drawing.Point(24, 194)
      Me.Label6.Name = "Label6"
      Me.Label6.Size = New System.Drawing.Size(88, 16)
      Me.Label6.TabIndex = 22
      Me.Label6.Text = "Wrap Around SA:"
      '
      'lblNumber
      '
      Me.lblNumber.AutoSize = True
      Me.lblNumber.Location = New System.Drawing.Point(64, 48)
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
      Me.Label1.Size = New System.Drawing.Size(40, 16)
      Me.Label1.TabIndex = 0
      Me.Label1.Text = "RT No:"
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
      'RT
      '
      Me.ApplyButtonVisible = True
      Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
      Me.ClientSize = New System.Drawing.Size(362, 400)
      Me.Controls.Add(Me.tabProperty)
      Me.Name = "RT"
      Me.Text = ""
      Me.TitlePanelVisible = True
      Me.Controls.SetChildIndex(Me.tabProperty, 0)
      Me.tabProperty.ResumeLayout(False)
      Me.tabGeneral.ResumeLayout(False)
      Me.grpEmulationSettings.ResumeLayout(False)
      Me.tabStatistics.ResumeLayout(False)
      Me.tabNotes.ResumeLayout(False)
      Me.ResumeLayout(False)

   End Sub

End Class

End Namespace

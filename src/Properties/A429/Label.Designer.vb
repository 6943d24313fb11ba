Namespace Properties.A429
	Partial Class Label
		Inherits Zeus_UI_Comp.Properties.Base

		'Form overrides dispose to clean up the component list.
		Protected Overrides Sub Dispose(ByVal disposing As Boolean)
			If disposing Then
				If Not (components Is Nothing) Then
					components.Dispose()
				End If
			End If
			MyBase.Dispose(disposing)
		End Sub
		Friend WithEvents tabProperty As System.Windows.Forms.TabControl
		Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
		Friend WithEvents Label1 As System.Windows.Forms.Label
		Friend WithEvents tabStatistics As System.Windows.Forms.TabPage
		Friend WithEvents lblNumber As System.Windows.Forms.Label
		Friend WithEvents Label2 As System.Windows.Forms.Label
		Friend WithEvents lblChannel As System.Windows.Forms.Label
		Friend WithEvents lblOctal As System.Windows.Forms.Label
		Friend WithEvents Label4 As System.Windows.Forms.Label
		Friend WithEvents chkSDISpecified As System.Windows.Forms.CheckBox
		Friend WithEvents chkSSMSpecified As System.Windows.Forms.CheckBox
		Friend WithEvents cboSDI00 As System.Windows.Forms.ComboBox
		Friend WithEvents cboSDI01 As System.Windows.Forms.ComboBox
		Friend WithEvents cboSDI10 As System.Windows.Forms.ComboBox
		Friend WithEvents cboSDI11 As System.Windows.Forms.ComboBox
		Friend WithEvents Label45 As System.Windows.Forms.Label
		Friend WithEvents Label46 As System.Windows.Forms.Label
		Friend WithEvents Label47 As System.Windows.Forms.Label
		Friend WithEvents Label48 As System.Windows.Forms.Label
		Friend WithEvents cboSSM00 As System.Windows.Forms.ComboBox
		Friend WithEvents cboSSM01 As System.Windows.Forms.ComboBox
		Friend WithEvents cboSSM10 As System.Windows.Forms.ComboBox
		Friend WithEvents cboSSM11 As System.Windows.Forms.ComboBox
		Friend WithEvents Label49 As System.Windows.Forms.Label
		Friend WithEvents Label50 As System.Windows.Forms.Label
		Friend WithEvents Label51 As System.Windows.Forms.Label
		Friend WithEvents Label52 As System.Windows.Forms.Label
		Friend WithEvents grpSDI As System.Windows.Forms.GroupBox
		Friend WithEvents grpSSM As System.Windows.Forms.GroupBox
		Friend WithEvents chkLogged As System.Windows.Forms.CheckBox
		Friend WithEvents Label3 As System.Windows.Forms.Label
		Friend WithEvents btnRefresh As System.Windows.Forms.Button
		Friend WithEvents ctlRuntimeLabel As Zeus_UI_Comp.Properties.A429.RuntimeLabel
		Friend WithEvents tabNotes As System.Windows.Forms.TabPage
		Friend WithEvents ctlNotes As Zeus_UI_Comp.Properties.Notes
		Friend WithEvents imlIcon As System.Windows.Forms.ImageList
		'NOTE: The following procedure is required by the Windows Form Designer
		'It can be modified using the Windows Form Designer.  
		'Do not modify it using the code editor.
		<System.Diagnostics.DebuggerStepThrough()> _
		Private Sub InitializeComponent()
			Me.components = New System.ComponentModel.Container
			Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Label))
			Me.tabProperty = New System.Windows.Forms.TabControl
			Me.tabGeneral = New System.Windows.Forms.TabPage
			Me.chkLogged = New System.Windows.Forms.CheckBox
			Me.chkSDISpecified = New System.Windows.Forms.CheckBox
			Me.chkSSMSpecified = New System.Windows.Forms.CheckBox
			Me.grpSDI = New System.Windows.Forms.GroupBox
			Me.cboSDI00 = New System.Windows.Forms.ComboBox
			Me.cboSDI01 = New System.Windows.Forms.ComboBox
			Me.cboSDI10 = New System.Windows.Forms.ComboBox
			Me.cboSDI11 = New System.Windows.Forms.ComboBox
			Me.Label45 = New System.Windows.Forms.Label
			Me.Label46 = New System.Windows.Forms.Label
			Me.Label47 = New System.Windows.Forms.Label
			Me.Label48 = New System.Windows.Forms.Label
			Me.grpSSM = New System.Windows.Forms.GroupBox
			Me.cboSSM00 = New System.Windows.Forms.ComboBox
			Me.cboSSM01 = New System.Windows.Forms.ComboBox
			Me.cboSSM10 = New System.Windows.Forms.ComboBox
			Me.cboSSM11 = New System.Windows.Forms.ComboBox
			Me.Label49 = New System.Windows.Forms.Label
			Me.Label50 = New System.Windows.Forms.Label
			Me.Label51 = New System.Windows.Forms.Label
			Me.Label52 = New System.Windows.Forms.Label
			Me.lblNumber = New System.Windows.Forms.Label
			Me.Label1 = New System.Windows.Forms.Label
			Me.Label2 = New System.Windows.Forms.Label
			Me.lblChannel = New System.Windows.Forms.Label
			Me.lblOctal = New System.Windows.Forms.Label
			Me.Label4 = New System.Windows.Forms.Label
			Me.Label3 = New System.Windows.Forms.Label
			Me.tabStatistics = New System.Windows.Forms.TabPage
			Me.ctlRuntimeLabel = New Zeus_UI_Comp.Properties.A429.RuntimeLabel
			Me.btnRefresh = New System.Windows.Forms.Button
			Me.tabNotes = New System.Windows.Forms.TabPage
			Me.ctlNotes = New Zeus_UI_Comp.Properties.Notes
			Me.imlIcon = New System.Windows.Forms.ImageList(Me.components)
			Me.tabProperty.SuspendLayout()
			Me.tabGeneral.SuspendLayout()
			Me.grpSDI.SuspendLayout()
			Me.grpSSM.SuspendLayout()
			Me.tabStatistics.SuspendLayout()
			Me.tabNotes.SuspendLayout()
			Me.SuspendLayout()
			'
			'tabProperty
			'
			Me.tabProperty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
						Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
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
			Me.tabGeneral.Controls.Add(Me.chkLogged)
			Me.tabGeneral.Controls.Add(Me.chkSDISpecified)
			Me.tabGeneral.Controls.Add(Me.chkSSMSpecified)
			Me.tabGeneral.Controls.Add(Me.grpSDI)
			Me.tabGeneral.Controls.Add(Me.grpSSM)
			Me.tabGeneral.Controls.Add(Me.lblNumber)
			Me.tabGeneral.Controls.Add(Me.Label1)
			Me.tabGeneral.Controls.Add(Me.Label2)
			Me.tabGeneral.Controls.Add(Me.lblChannel)
			Me.tabGeneral.Controls.Add(Me.lblOctal)
			Me.tabGeneral.Controls.Add(Me.Label4)
			Me.tabGeneral.Controls.Add(Me.Label3)
			Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
			Me.tabGeneral.Name = "tabGeneral"
			Me.tabGeneral.Size = New System.Drawing.Size(336, 328)
			Me.tabGeneral.TabIndex = 0
			Me.tabGeneral.Text = "General"
			'
			'chkLogged
			'
			Me.chkLogged.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.chkLogged.Location = New System.Drawing.Point(24, 288)
			Me.chkLogged.Name = "chkLogged"
			Me.chkLogged.Size = New System.Drawing.Size(16, 24)
			Me.chkLogged.TabIndex = 4
			'
			'chkSDISpecified
			'
			Me.chkSDISpecified.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.chkSDISpecified.Location = New System.Drawing.Point(27, 83)
			Me.chkSDISpecified.Name = "chkSDISpecified"
			Me.chkSDISpecified.Size = New System.Drawing.Size(16, 24)
			Me.chkSDISpecified.TabIndex = 0
			'
			'chkSSMSpecified
			'
			Me.chkSSMSpecified.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.chkSSMSpecified.Location = New System.Drawing.Point(187, 83)
			Me.chkSSMSpecified.Name = "chkSSMSpecified"
			Me.chkSSMSpecified.Size = New System.Drawing.Size(16, 24)
			Me.chkSSMSpecified.TabIndex = 2
			'
			'grpSDI
			'
			Me.grpSDI.Controls.Add(Me.cboSDI00)
			Me.grpSDI.Controls.Add(Me.cboSDI01)
			Me.grpSDI.Controls.Add(Me.cboSDI10)
			Me.grpSDI.Controls.Add(Me.cboSDI11)
			Me.grpSDI.Controls.Add(Me.Label45)
			Me.grpSDI.Controls.Add(Me.Label46)
			Me.grpSDI.Controls.Add(Me.Label47)
			Me.grpSDI.Controls.Add(Me.Label48)
			Me.grpSDI.Enabled = False
			Me.grpSDI.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.grpSDI.Location = New System.Drawing.Point(16, 88)
			Me.grpSDI.Name = "grpSDI"
			Me.grpSDI.Size = New System.Drawing.Size(144, 128)
			Me.grpSDI.TabIndex = 1
			Me.grpSDI.TabStop = False
			Me.grpSDI.Text = "      SDI Values"
			'
			'cboSDI00
			'
			Me.cboSDI00.Items.AddRange(New Object() {"Engine 1"})
			Me.cboSDI00.Location = New System.Drawing.Point(27, 24)
			Me.cboSDI00.Name = "cboSDI00"
			Me.cboSDI00.Size = New System.Drawing.Size(105, 21)
			Me.cboSDI00.TabIndex = 0
			'
			'cboSDI01
			'
			Me.cboSDI01.Items.AddRange(New Object() {"Engine 2"})
			Me.cboSDI01.Location = New System.Drawing.Point(27, 48)
			Me.cboSDI01.Name = "cboSDI01"
			Me.cboSDI01.Size = New System.Drawing.Size(105, 21)
			Me.cboSDI01.TabIndex = 1
			'
			'cboSDI10
			'
			Me.cboSDI10.Items.AddRange(New Object() {"Engine 3"})
			Me.cboSDI10.Location = New System.Drawing.Point(27, 72)
			Me.cboSDI10.Name = "cboSDI10"
			Me.cboSDI10.Size = New System.Drawing.Size(105, 21)
			Me.cboSDI10.TabIndex = 2
			'
			'cboSDI11
			'
			Me.cboSDI11.Items.AddRange(New Object() {"Engine 4"})
			Me.cboSDI11.Location = New System.Drawing.Point(27, 96)
			Me.cboSDI11.Name = "cboSDI11"
			Me.cboSDI11.Size = New System.Drawing.Size(105, 21)
			Me.cboSDI11.TabIndex = 3
			'
			'Label45
			'
			Me.Label45.AutoSize = True
			Me.Label45.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.Label45.Location = New System.Drawing.Point(11, 27)
			Me.Label45.Name = "Label45"
			Me.Label45.Size = New System.Drawing.Size(17, 16)
			Me.Label45.TabIndex = 9
			Me.Label45.Text = "00"
			'
			'Label46
			'
			Me.Label46.AutoSize = True
			Me.Label46.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.Label46.Location = New System.Drawing.Point(11, 51)
			Me.Label46.Name = "Label46"
			Me.Label46.Size = New System.Drawing.Size(17, 16)
			Me.Label46.TabIndex = 8
			Me.Label46.Text = "01"
			'
			'Label47
			'
			Me.Label47.AutoSize = True
			Me.Label47.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.Label47.Location = New System.Drawing.Point(11, 76)
			Me.Label47.Name = "Label47"
			Me.Label47.Size = New System.Drawing.Size(17, 16)
			Me.Label47.TabIndex = 11
			Me.Label47.Text = "10"
			'
			'Label48
			'
			Me.Label48.AutoSize = True
			Me.Label48.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.Label48.Location = New System.Drawing.Point(11, 101)
			Me.Label48.Name = "Label48"
			Me.Label48.Size = New System.Drawing.Size(17, 16)
			Me.Label48.TabIndex = 10
			Me.Label48.Text = "11"
			'
			'grpSSM
			'
			Me.grpSSM.Controls.Add(Me.cboSSM00)
			Me.grpSSM.Controls.Add(Me.cboSSM01)
			Me.grpSSM.Controls.Add(Me.cboSSM10)
			Me.grpSSM.Controls.Add(Me.cboSSM11)
			Me.grpSSM.Controls.Add(Me.Label49)
			Me.grpSSM.Controls.Add(Me.Label50)
			Me.grpSSM.Controls.Add(Me.Label51)
			Me.grpSSM.Controls.Add(Me.Label52)
			Me.grpSSM.Enabled = False
			Me.grpSSM.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.grpSSM.Location = New System.Drawing.Point(176, 88)
			Me.grpSSM.Name = "grpSSM"
			Me.grpSSM.Size = New System.Drawing.Size(144, 128)
			Me.grpSSM.TabIndex = 3
			Me.grpSSM.TabStop = False
			Me.grpSSM.Text = "      SSM Values"
			'
			'cboSSM00
			'
			Me.cboSSM00.Items.AddRange(New Object() {"--BNR---------------", "Failure Warning", "--DIS-----------------", "Normal Operation", "--BCD---------------", "Plus", "North", "East", "Right", "To", "Above"})
			Me.cboSSM00.Location = New System.Drawing.Point(27, 24)
			Me.cboSSM00.Name = "cboSSM00"
			Me.cboSSM00.Size = New System.Drawing.Size(105, 21)
			Me.cboSSM00.TabIndex = 0
			'
			'cboSSM01
			'
			Me.cboSSM01.Items.AddRange(New Object() {"No Computed Data"})
			Me.cboSSM01.Location = New System.Drawing.Point(27, 48)
			Me.cboSSM01.Name = "cboSSM01"
			Me.cboSSM01.Size = New System.Drawing.Size(105, 21)
			Me.cboSSM01.TabIndex = 1
			'
			'cboSSM10
			'
			Me.cboSSM10.Items.AddRange(New Object() {"Functional Test"})
			Me.cboSSM10.Location = New System.Drawing.Point(27, 72)
			Me.cboSSM10.Name = "cboSSM10"
			Me.cboSSM10.Size = New System.Drawing.Size(105, 21)
			Me.cboSSM10.TabIndex = 2
			'
			'cboSSM11
			'
			Me.cboSSM11.Items.AddRange(New Object() {"--BNR---------------", "Normal Operation", "--DIS-----------------", "Failure Warning", "--BCD---------------", "Minus", "South", "West", "Left", "From", "Below"})
			Me.cboSSM11.Location = New System.Drawing.Point(27, 96)
			Me.cboSSM11.Name = "cboSSM11"
			Me.cboSSM11.Size = New System.Drawing.Size(105, 21)
			Me.cboSSM11.TabIndex = 3
			'
			'Label49
			'
			Me.Label49.AutoSize = True
			Me.Label49.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.Label49.Location = New System.Drawing.Point(11, 27)
			Me.Label49.Name = "Label49"
			Me.Label49.Size = New System.Drawing.Size(17, 16)
			Me.Label49.TabIndex = 9
			Me.Label49.Text = "00"
			'
			'Label50
			'
			Me.Label50.AutoSize = True
			Me.Label50.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.Label50.Location = New System.Drawing.Point(11, 51)
			Me.Label50.Name = "Label50"
			Me.Label50.Size = New System.Drawing.Size(17, 16)
			Me.Label50.TabIndex = 8
			Me.Label50.Text = "01"
			'
			'Label51
			'
			Me.Label51.AutoSize = True
			Me.Label51.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.Label51.Location = New System.Drawing.Point(11, 76)
			Me.Label51.Name = "Label51"
			Me.Label51.Size = New System.Drawing.Size(17, 16)
			Me.Label51.TabIndex = 11
			Me.Label51.Text = "10"
			'
			'Label52
			'
			Me.Label52.AutoSize = True
			Me.Label52.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.Label52.Location = New System.Drawing.Point(11, 100)
			Me.Label52.Name = "Label52"
			Me.Label52.Size = New System.Drawing.Size(17, 16)
			Me.Label52.TabIndex = 10
			Me.Label52.Text = "11"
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
			Me.Label1.Location = New System.Drawing.Point(37, 48)
			Me.Label1.Name = "Label1"
			Me.Label1.Size = New System.Drawing.Size(53, 16)
			Me.Label1.TabIndex = 0
			Me.Label1.Text = "Label No:"
			'
			'Label2
			'
			Me.Label2.AutoSize = True
			Me.Label2.Location = New System.Drawing.Point(41, 64)
			Me.Label2.Name = "Label2"
			Me.Label2.Size = New System.Drawing.Size(50, 16)
			Me.Label2.TabIndex = 0
			Me.Label2.Text = "Channel:"
			'
			'lblChannel
			'
			Me.lblChannel.AutoSize = True
			Me.lblChannel.Location = New System.Drawing.Point(88, 64)
			Me.lblChannel.Name = "lblChannel"
			Me.lblChannel.Size = New System.Drawing.Size(10, 16)
			Me.lblChannel.TabIndex = 1
			Me.lblChannel.Text = "0"
			'
			'lblOctal
			'
			Me.lblOctal.AutoSize = True
			Me.lblOctal.Location = New System.Drawing.Point(208, 48)
			Me.lblOctal.Name = "lblOctal"
			Me.lblOctal.Size = New System.Drawing.Size(10, 16)
			Me.lblOctal.TabIndex = 1
			Me.lblOctal.Text = "0"
			'
			'Label4
			'
			Me.Label4.AutoSize = True
			Me.Label4.Location = New System.Drawing.Point(175, 48)
			Me.Label4.Name = "Label4"
			Me.Label4.Size = New System.Drawing.Size(34, 16)
			Me.Label4.TabIndex = 0
			Me.Label4.Text = "Octal:"
			'
			'Label3
			'
			Me.Label3.AutoSize = True
			Me.Label3.Location = New System.Drawing.Point(40, 293)
			Me.Label3.Name = "Label3"
			Me.Label3.Size = New System.Drawing.Size(42, 16)
			Me.Label3.TabIndex = 0
			Me.Label3.Text = "Logged"
			'
			'tabStatistics
			'
			Me.tabStatistics.BackColor = System.Drawing.SystemColors.ControlLightLight
			Me.tabStatistics.Controls.Add(Me.ctlRuntimeLabel)
			Me.tabStatistics.Controls.Add(Me.btnRefresh)
			Me.tabStatistics.Location = New System.Drawing.Point(4, 22)
			Me.tabStatistics.Name = "tabStatistics"
			Me.tabStatistics.Size = New System.Drawing.Size(336, 328)
			Me.tabStatistics.TabIndex = 2
			Me.tabStatistics.Text = "Statistics"
			'
			'ctlRuntimeLabel
			'
			Me.ctlRuntimeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
			Me.ctlRuntimeLabel.AutoScroll = True
			Me.ctlRuntimeLabel.DataItem = Nothing
			Me.ctlRuntimeLabel.DisplayFormat = Zeus_UI_Comp.Display.DISPLAY_FORMAT.HEX
			Me.ctlRuntimeLabel.Label = Nothing
			Me.ctlRuntimeLabel.Location = New System.Drawing.Point(16, 48)
			Me.ctlRuntimeLabel.Name = "ctlRuntimeLabel"
			Me.ctlRuntimeLabel.Size = New System.Drawing.Size(304, 240)
			Me.ctlRuntimeLabel.TabIndex = 1
			'
			'btnRefresh
			'
			Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.btnRefresh.Location = New System.Drawing.Point(248, 296)
			Me.btnRefresh.Name = "btnRefresh"
			Me.btnRefresh.TabIndex = 0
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
			Me.ctlNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
						Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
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
			'Label
			'
			Me.ApplyButtonVisible = True
			Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
			Me.ClientSize = New System.Drawing.Size(362, 400)
			Me.Controls.Add(Me.tabProperty)
			Me.Name = "Label"
			Me.Text = ""
			Me.TitlePanelVisible = True
			Me.Controls.SetChildIndex(Me.tabProperty, 0)
			Me.tabProperty.ResumeLayout(False)
			Me.tabGeneral.ResumeLayout(False)
			Me.grpSDI.ResumeLayout(False)
			Me.grpSSM.ResumeLayout(False)
			Me.tabStatistics.ResumeLayout(False)
			Me.tabNotes.ResumeLayout(False)
			Me.ResumeLayout(False)

		End Sub

	End Class
End Namespace

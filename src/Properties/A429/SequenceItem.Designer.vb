Namespace Properties.A429

	Partial Class SequenceItem

		Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
			If disposing Then
				If Not (components Is Nothing) Then
					components.Dispose()
				End If
			End If
			MyBase.Dispose(disposing)
		End Sub

#Region " Designer Code "

		Friend WithEvents tabProperty As System.Windows.Forms.TabControl
		Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
		Friend WithEvents Label1 As System.Windows.Forms.Label
		Friend WithEvents tabStatistics As System.Windows.Forms.TabPage
		Friend WithEvents lblNumber As System.Windows.Forms.Label
		Friend WithEvents btnRefresh As System.Windows.Forms.Button
		Friend WithEvents Label2 As System.Windows.Forms.Label
		Friend WithEvents lblMinorCycle As System.Windows.Forms.Label
		Friend WithEvents Label11 As System.Windows.Forms.Label
		Friend WithEvents Label10 As System.Windows.Forms.Label
		Friend WithEvents cboSDI As System.Windows.Forms.ComboBox
		Friend WithEvents cboSSM As System.Windows.Forms.ComboBox
		Friend WithEvents Label6 As System.Windows.Forms.Label
		Friend WithEvents cboSource As System.Windows.Forms.ComboBox
		Friend WithEvents Label3 As System.Windows.Forms.Label
		Friend WithEvents txtRaw As System.Windows.Forms.TextBox
		Friend WithEvents grpDataItemValues As System.Windows.Forms.GroupBox
		Friend WithEvents grpLabelProperties As System.Windows.Forms.GroupBox
		Friend WithEvents Label4 As System.Windows.Forms.Label
		Friend WithEvents cboParity As System.Windows.Forms.ComboBox
		Friend WithEvents lstDropDown As System.Windows.Forms.ListBox
		Friend WithEvents btnDropDown As System.Windows.Forms.Button
		Friend WithEvents grdTransmitValues As Zeus_UI_Comp.Ex_DataGrid
		Friend WithEvents ctlRuntimeLabel As Zeus_UI_Comp.Properties.A429.RuntimeLabel
		Friend WithEvents imlIcon As System.Windows.Forms.ImageList
		Private components As System.ComponentModel.IContainer

		<DebuggerStepThrough()> Private Sub InitializeComponent()
			Me.components = New System.ComponentModel.Container()
			Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SequenceItem))
			Me.tabProperty = New System.Windows.Forms.TabControl()
			Me.tabGeneral = New System.Windows.Forms.TabPage()
			Me.grpDataItemValues = New System.Windows.Forms.GroupBox()
			Me.btnDropDown = New System.Windows.Forms.Button()
			Me.grdTransmitValues = New Zeus_UI_Comp.Ex_DataGrid()
			Me.grpLabelProperties = New System.Windows.Forms.GroupBox()
			Me.txtRaw = New System.Windows.Forms.TextBox()
			Me.cboSource = New System.Windows.Forms.ComboBox()
			Me.Label6 = New System.Windows.Forms.Label()
			Me.cboSSM = New System.Windows.Forms.ComboBox()
			Me.cboSDI = New System.Windows.Forms.ComboBox()
			Me.Label10 = New System.Windows.Forms.Label()
			Me.Label11 = New System.Windows.Forms.Label()
			Me.Label3 = New System.Windows.Forms.Label()
			Me.Label4 = New System.Windows.Forms.Label()
			Me.cboParity = New System.Windows.Forms.ComboBox()
			Me.Label2 = New System.Windows.Forms.Label()
			Me.lblMinorCycle = New System.Windows.Forms.Label()
			Me.lblNumber = New System.Windows.Forms.Label()
			Me.Label1 = New System.Windows.Forms.Label()
			Me.tabStatistics = New System.Windows.Forms.TabPage()
			Me.ctlRuntimeLabel = New Zeus_UI_Comp.Properties.A429.RuntimeLabel()
			Me.btnRefresh = New System.Windows.Forms.Button()
			Me.lstDropDown = New System.Windows.Forms.ListBox()
			Me.imlIcon = New System.Windows.Forms.ImageList(Me.components)
			Me.tabProperty.SuspendLayout()
			Me.tabGeneral.SuspendLayout()
			Me.grpDataItemValues.SuspendLayout()
			CType(Me.grdTransmitValues, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.grpLabelProperties.SuspendLayout()
			Me.tabStatistics.SuspendLayout()
			Me.SuspendLayout()
			'
			'tabProperty
			'
			Me.tabProperty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
						Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
			Me.tabProperty.Controls.Add(Me.tabGeneral)
			Me.tabProperty.Controls.Add(Me.tabStatistics)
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
			Me.tabGeneral.Controls.Add(Me.grpDataItemValues)
			Me.tabGeneral.Controls.Add(Me.grpLabelProperties)
			Me.tabGeneral.Controls.Add(Me.Label2)
			Me.tabGeneral.Controls.Add(Me.lblMinorCycle)
			Me.tabGeneral.Controls.Add(Me.lblNumber)
			Me.tabGeneral.Controls.Add(Me.Label1)
			Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
			Me.tabGeneral.Name = "tabGeneral"
			Me.tabGeneral.Size = New System.Drawing.Size(336, 328)
			Me.tabGeneral.TabIndex = 0
			Me.tabGeneral.Text = "General"
			'
			'grpDataItemValues
			'
			Me.grpDataItemValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
						Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
			Me.grpDataItemValues.Controls.Add(Me.btnDropDown)
			Me.grpDataItemValues.Controls.Add(Me.grdTransmitValues)
			Me.grpDataItemValues.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.grpDataItemValues.Location = New System.Drawing.Point(16, 184)
			Me.grpDataItemValues.Name = "grpDataItemValues"
			Me.grpDataItemValues.Size = New System.Drawing.Size(304, 128)
			Me.grpDataItemValues.TabIndex = 1
			Me.grpDataItemValues.TabStop = False
			Me.grpDataItemValues.Text = "Data Item Values"
			'
			'btnDropDown
			'
			Me.btnDropDown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
			Me.btnDropDown.Image = CType(resources.GetObject("btnDropDown.Image"), System.Drawing.Image)
			Me.btnDropDown.Location = New System.Drawing.Point(268, 29)
			Me.btnDropDown.Name = "btnDropDown"
			Me.btnDropDown.Size = New System.Drawing.Size(16, 16)
			Me.btnDropDown.TabIndex = 9
			Me.btnDropDown.TabStop = False
			Me.btnDropDown.Visible = False
			'
			'grdTransmitValues
			'
			Me.grdTransmitValues.AllowColumnHeaderMouseDown = True
			Me.grdTransmitValues.AllowSorting = False
			Me.grdTransmitValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
						Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
			Me.grdTransmitValues.BackgroundColor = System.Drawing.SystemColors.Window
			Me.grdTransmitValues.CaptionVisible = False
			Me.grdTransmitValues.DataMember = ""
			Me.grdTransmitValues.HeaderForeColor = System.Drawing.SystemColors.ControlText
			Me.grdTransmitValues.Location = New System.Drawing.Point(16, 24)
			Me.grdTransmitValues.Name = "grdTransmitValues"
			Me.grdTransmitValues.ParentRowsVisible = False
			Me.grdTransmitValues.RowHeadersVisible = False
			Me.grdTransmitValues.Size = New System.Drawing.Size(272, 88)
			Me.grdTransmitValues.TabIndex = 0
			'
			'grpLabelProperties
			'
			Me.grpLabelProperties.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
			Me.grpLabelProperties.Controls.Add(Me.txtRaw)
			Me.grpLabelProperties.Controls.Add(Me.cboSource)
			Me.grpLabelProperties.Controls.Add(Me.Label6)
			Me.grpLabelProperties.Controls.Add(Me.cboSSM)
			Me.grpLabelProperties.Controls.Add(Me.cboSDI)
			Me.grpLabelProperties.Controls.Add(Me.Label10)
			Me.grpLabelProperties.Controls.Add(Me.Label11)
			Me.grpLabelProperties.Controls.Add(Me.Label3)
			Me.grpLabelProperties.Controls.Add(Me.Label4)
			Me.grpLabelProperties.Controls.Add(Me.cboParity)
			Me.grpLabelProperties.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.grpLabelProperties.Location = New System.Drawing.Point(16, 72)
			Me.grpLabelProperties.Name = "grpLabelProperties"
			Me.grpLabelProperties.Size = New System.Drawing.Size(304, 104)
			Me.grpLabelProperties.TabIndex = 0
			Me.grpLabelProperties.TabStop = False
			Me.grpLabelProperties.Text = "Label Properties"
			'
			'txtRaw
			'
			Me.txtRaw.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
			Me.txtRaw.Enabled = False
			Me.txtRaw.Location = New System.Drawing.Point(56, 72)
			Me.txtRaw.MaxLength = 8
			Me.txtRaw.Name = "txtRaw"
			Me.txtRaw.Size = New System.Drawing.Size(64, 20)
			Me.txtRaw.TabIndex = 3
			Me.txtRaw.Text = ""
			'
			'cboSource
			'
			Me.cboSource.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
			Me.cboSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboSource.DropDownWidth = 216
			Me.cboSource.Location = New System.Drawing.Point(56, 24)
			Me.cboSource.Name = "cboSource"
			Me.cboSource.Size = New System.Drawing.Size(232, 21)
			Me.cboSource.TabIndex = 0
			'
			'Label6
			'
			Me.Label6.Location = New System.Drawing.Point(8, 27)
			Me.Label6.Name = "Label6"
			Me.Label6.Size = New System.Drawing.Size(47, 16)
			Me.Label6.TabIndex = 6
			Me.Label6.Text = "Source:"
			Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
			'
			'cboSSM
			'
			Me.cboSSM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
			Me.cboSSM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboSSM.DropDownWidth = 96
			Me.cboSSM.Enabled = False
			Me.cboSSM.Items.AddRange(New Object() {"00", "01", "10", "11", "Not Specified"})
			Me.cboSSM.Location = New System.Drawing.Point(192, 48)
			Me.cboSSM.Name = "cboSSM"
			Me.cboSSM.Size = New System.Drawing.Size(96, 21)
			Me.cboSSM.TabIndex = 2
			'
			'cboSDI
			'
			Me.cboSDI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboSDI.DropDownWidth = 96
			Me.cboSDI.Enabled = False
			Me.cboSDI.Items.AddRange(New Object() {"00", "01", "10", "11", "Not Specified"})
			Me.cboSDI.Location = New System.Drawing.Point(56, 48)
			Me.cboSDI.Name = "cboSDI"
			Me.cboSDI.Size = New System.Drawing.Size(96, 21)
			Me.cboSDI.TabIndex = 1
			'
			'Label10
			'
			Me.Label10.Location = New System.Drawing.Point(8, 51)
			Me.Label10.Name = "Label10"
			Me.Label10.Size = New System.Drawing.Size(47, 16)
			Me.Label10.TabIndex = 6
			Me.Label10.Text = "SDI:"
			Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
			'
			'Label11
			'
			Me.Label11.Location = New System.Drawing.Point(160, 51)
			Me.Label11.Name = "Label11"
			Me.Label11.Size = New System.Drawing.Size(32, 16)
			Me.Label11.TabIndex = 6
			Me.Label11.Text = "SSM:"
			'
			'Label3
			'
			Me.Label3.Location = New System.Drawing.Point(8, 75)
			Me.Label3.Name = "Label3"
			Me.Label3.Size = New System.Drawing.Size(47, 16)
			Me.Label3.TabIndex = 6
			Me.Label3.Text = "Raw:"
			Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
			'
			'Label4
			'
			Me.Label4.Location = New System.Drawing.Point(136, 75)
			Me.Label4.Name = "Label4"
			Me.Label4.Size = New System.Drawing.Size(56, 16)
			Me.Label4.TabIndex = 6
			Me.Label4.Text = "Parity:"
			Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
			'
			'cboParity
			'
			Me.cboParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboParity.DropDownWidth = 72
			Me.cboParity.Enabled = False
			Me.cboParity.Items.AddRange(New Object() {"Good", "Bad", "Set Parity"})
			Me.cboParity.Location = New System.Drawing.Point(192, 72)
			Me.cboParity.Name = "cboParity"
			Me.cboParity.Size = New System.Drawing.Size(80, 21)
			Me.cboParity.TabIndex = 4
			'
			'Label2
			'
			Me.Label2.AutoSize = True
			Me.Label2.Location = New System.Drawing.Point(147, 48)
			Me.Label2.Name = "Label2"
			Me.Label2.Size = New System.Drawing.Size(67, 16)
			Me.Label2.TabIndex = 2
			Me.Label2.Text = "Minor Cycle:"
			'
			'lblMinorCycle
			'
			Me.lblMinorCycle.AutoSize = True
			Me.lblMinorCycle.Location = New System.Drawing.Point(216, 48)
			Me.lblMinorCycle.Name = "lblMinorCycle"
			Me.lblMinorCycle.Size = New System.Drawing.Size(10, 16)
			Me.lblMinorCycle.TabIndex = 3
			Me.lblMinorCycle.Text = "?"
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
			Me.Label1.Location = New System.Drawing.Point(16, 48)
			Me.Label1.Name = "Label1"
			Me.Label1.Size = New System.Drawing.Size(76, 16)
			Me.Label1.TabIndex = 0
			Me.Label1.Text = "Sequence No:"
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
			Me.ctlRuntimeLabel.BackColor = System.Drawing.SystemColors.ControlDark
			Me.ctlRuntimeLabel.DataItem = Nothing
			Me.ctlRuntimeLabel.DisplayFormat = Zeus_UI_Comp.Display.DISPLAY_FORMAT.HEX
			Me.ctlRuntimeLabel.DockPadding.All = 1
			Me.ctlRuntimeLabel.Label = Nothing
			Me.ctlRuntimeLabel.Location = New System.Drawing.Point(16, 48)
			Me.ctlRuntimeLabel.Name = "ctlRuntimeLabel"
			Me.ctlRuntimeLabel.Size = New System.Drawing.Size(304, 240)
			Me.ctlRuntimeLabel.TabIndex = 2
			'
			'btnRefresh
			'
			Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.btnRefresh.Location = New System.Drawing.Point(248, 296)
			Me.btnRefresh.Name = "btnRefresh"
			Me.btnRefresh.TabIndex = 1
			Me.btnRefresh.Text = "&Refresh"
			'
			'lstDropDown
			'
			Me.lstDropDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
			Me.lstDropDown.Location = New System.Drawing.Point(216, 336)
			Me.lstDropDown.Name = "lstDropDown"
			Me.lstDropDown.Size = New System.Drawing.Size(104, 54)
			Me.lstDropDown.TabIndex = 10
			Me.lstDropDown.TabStop = False
			Me.lstDropDown.Visible = False
			'
			'imlIcon
			'
			Me.imlIcon.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
			Me.imlIcon.ImageSize = New System.Drawing.Size(32, 32)
			Me.imlIcon.ImageStream = CType(resources.GetObject("imlIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
			Me.imlIcon.TransparentColor = System.Drawing.Color.Magenta
			'
			'SequenceItem
			'
			Me.ApplyButtonVisible = True
			Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
			Me.ClientSize = New System.Drawing.Size(362, 400)
			Me.Controls.Add(Me.lstDropDown)
			Me.Controls.Add(Me.tabProperty)
			Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
			Me.MinimumSize = New System.Drawing.Size(370, 434)
			Me.Name = "SequenceItem"
			Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
			Me.Text = ""
			Me.TitlePanelVisible = True
			Me.Controls.SetChildIndex(Me.tabProperty, 0)
			Me.Controls.SetChildIndex(Me.lstDropDown, 0)
			Me.tabProperty.ResumeLayout(False)
			Me.tabGeneral.ResumeLayout(False)
			Me.grpDataItemValues.ResumeLayout(False)
			CType(Me.grdTransmitValues, System.ComponentModel.ISupportInitialize).EndInit()
			Me.grpLabelProperties.ResumeLayout(False)
			Me.tabStatistics.ResumeLayout(False)
			Me.ResumeLayout(False)

		End Sub

#End Region

	End Class

End Namespace

Namespace Properties.M1553
	Partial Class RTMessageData

		Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
			If disposing AndAlso Not (components Is Nothing) Then
				components.Dispose()
			End If
			MyBase.Dispose(disposing)
		End Sub

		Friend WithEvents grpDataItemValues As System.Windows.Forms.GroupBox
		Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
		Friend WithEvents tabProperty As System.Windows.Forms.TabControl
		Friend WithEvents Label1 As System.Windows.Forms.Label
		Friend WithEvents btnDropDown As System.Windows.Forms.Button
		Friend WithEvents lstDropDown As System.Windows.Forms.ListBox
		Friend WithEvents optDataItems As System.Windows.Forms.RadioButton
		Friend WithEvents Label2 As System.Windows.Forms.Label
		Friend WithEvents cboModeCode As System.Windows.Forms.ComboBox
		Friend WithEvents optRawWords As System.Windows.Forms.RadioButton
		Friend WithEvents grdTransmitValues As Zeus_UI_Comp.Ex_DataGrid
		Friend WithEvents imlIcon As System.Windows.Forms.ImageList
		Friend WithEvents lblNumber As System.Windows.Forms.Label
		Private components As System.ComponentModel.IContainer

		'NOTE: The following procedure is required by the Windows Form Designer
		'It can be modified using the Windows Form Designer.  
		'Do not modify it using the code editor.
		<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
			Me.components = New System.ComponentModel.Container
			Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RTMessageData))
			Me.tabProperty = New System.Windows.Forms.TabControl
			Me.tabGeneral = New System.Windows.Forms.TabPage
			Me.grpDataItemValues = New System.Windows.Forms.GroupBox
			Me.optDataItems = New System.Windows.Forms.RadioButton
			Me.btnDropDown = New System.Windows.Forms.Button
			Me.grdTransmitValues = New Zeus_UI_Comp.Ex_DataGrid
			Me.optRawWords = New System.Windows.Forms.RadioButton
			Me.lblNumber = New System.Windows.Forms.Label
			Me.Label1 = New System.Windows.Forms.Label
			Me.cboModeCode = New System.Windows.Forms.ComboBox
			Me.Label2 = New System.Windows.Forms.Label
			Me.lstDropDown = New System.Windows.Forms.ListBox
			Me.imlIcon = New System.Windows.Forms.ImageList(Me.components)
			Me.tabProperty.SuspendLayout()
			Me.tabGeneral.SuspendLayout()
			Me.grpDataItemValues.SuspendLayout()
			CType(Me.grdTransmitValues, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.SuspendLayout()
			'
			'tabProperty
			'
			Me.tabProperty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
						Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
			Me.tabProperty.Controls.Add(Me.tabGeneral)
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
			Me.tabGeneral.Controls.Add(Me.lblNumber)
			Me.tabGeneral.Controls.Add(Me.Label1)
			Me.tabGeneral.Controls.Add(Me.cboModeCode)
			Me.tabGeneral.Controls.Add(Me.Label2)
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
			Me.grpDataItemValues.Controls.Add(Me.optDataItems)
			Me.grpDataItemValues.Controls.Add(Me.btnDropDown)
			Me.grpDataItemValues.Controls.Add(Me.grdTransmitValues)
			Me.grpDataItemValues.Controls.Add(Me.optRawWords)
			Me.grpDataItemValues.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.grpDataItemValues.Location = New System.Drawing.Point(16, 72)
			Me.grpDataItemValues.Name = "grpDataItemValues"
			Me.grpDataItemValues.Size = New System.Drawing.Size(304, 240)
			Me.grpDataItemValues.TabIndex = 0
			Me.grpDataItemValues.TabStop = False
			Me.grpDataItemValues.Text = "RT Message Data"
			'
			'optDataItems
			'
			Me.optDataItems.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.optDataItems.Location = New System.Drawing.Point(16, 16)
			Me.optDataItems.Name = "optDataItems"
			Me.optDataItems.Size = New System.Drawing.Size(80, 24)
			Me.optDataItems.TabIndex = 0
			Me.optDataItems.Text = "Data Items"
			'
			'btnDropDown
			'
			Me.btnDropDown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
			Me.btnDropDown.Image = CType(resources.GetObject("btnDropDown.Image"), System.Drawing.Image)
			Me.btnDropDown.Location = New System.Drawing.Point(268, 48)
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
			Me.grdTransmitValues.Location = New System.Drawing.Point(16, 40)
			Me.grdTransmitValues.Name = "grdTransmitValues"
			Me.grdTransmitValues.ParentRowsVisible = False
			Me.grdTransmitValues.RowHeadersVisible = False
			Me.grdTransmitValues.Size = New System.Drawing.Size(272, 184)
			Me.grdTransmitValues.TabIndex = 2
			'
			'optRawWords
			'
			Me.optRawWords.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.optRawWords.Location = New System.Drawing.Point(104, 16)
			Me.optRawWords.Name = "optRawWords"
			Me.optRawWords.Size = New System.Drawing.Size(88, 24)
			Me.optRawWords.TabIndex = 1
			Me.optRawWords.Text = "Raw Words"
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
			Me.Label1.Location = New System.Drawing.Point(8, 48)
			Me.Label1.Name = "Label1"
			Me.Label1.Size = New System.Drawing.Size(80, 16)
			Me.Label1.TabIndex = 0
			Me.Label1.Text = "Message No:"
			Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
			'
			'cboModeCode
			'
			Me.cboModeCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboModeCode.DropDownWidth = 175
			Me.cboModeCode.Location = New System.Drawing.Point(176, 45)
			Me.cboModeCode.Name = "cboModeCode"
			Me.cboModeCode.Size = New System.Drawing.Size(144, 21)
			Me.cboModeCode.TabIndex = 10
			Me.cboModeCode.Visible = False
			'
			'Label2
			'
			Me.Label2.AutoSize = True
			Me.Label2.Location = New System.Drawing.Point(107, 48)
			Me.Label2.Name = "Label2"
			Me.Label2.Size = New System.Drawing.Size(66, 16)
			Me.Label2.TabIndex = 0
			Me.Label2.Text = "Mode Code:"
			Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
			Me.Label2.Visible = False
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
			Me.imlIcon.ImageSize = New System.Drawing.Size(32, 32)
			Me.imlIcon.ImageStream = CType(resources.GetObject("imlIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
			Me.imlIcon.TransparentColor = System.Drawing.Color.Magenta
			'
			'RTMessageData
			'
			Me.ApplyButtonVisible = True
			Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
			Me.ClientSize = New System.Drawing.Size(362, 400)
			Me.Controls.Add(Me.lstDropDown)
			Me.Controls.Add(Me.tabProperty)
			Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
			Me.MinimumSize = New System.Drawing.Size(370, 434)
			Me.Name = "RTMessageData"
			Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
			Me.Text = ""
			Me.TitlePanelVisible = True
			Me.Controls.SetChildIndex(Me.tabProperty, 0)
			Me.Controls.SetChildIndex(Me.lstDropDown, 0)
			Me.tabProperty.ResumeLayout(False)
			Me.tabGeneral.ResumeLayout(False)
			Me.grpDataItemValues.ResumeLayout(False)
			CType(Me.grdTransmitValues, System.ComponentModel.ISupportInitialize).EndInit()
			Me.ResumeLayout(False)

		End Sub

	End Class

End Namespace

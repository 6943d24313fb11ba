Namespace Properties.A429
Partial Class DataItem
    Inherits Base

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(A429.DataItem))
        Me.tabProperty = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.grpDataItemFormat = New System.Windows.Forms.GroupBox
        Me.txtMSBPos = New System.Windows.Forms.TextBox
        Me.pnlConversionValues = New System.Windows.Forms.Panel
        Me.grdEnumList = New Ex_DataGrid
        Me.Label4 = New System.Windows.Forms.Label
        Me.pnlConversionProperties = New System.Windows.Forms.Panel
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtWeight = New System.Windows.Forms.TextBox
        Me.cboPositive = New System.Windows.Forms.ComboBox
        Me.txtPrecision = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboNegative = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboConversionType = New System.Windows.Forms.ComboBox
        Me.lblLeftText = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblRightText = New System.Windows.Forms.Label
        Me.lblMinimum = New System.Windows.Forms.Label
        Me.lblMaximum = New System.Windows.Forms.Label
        Me.lblLSBWeight = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.DataItemEntry = New BitEntry
        Me.Label15 = New System.Windows.Forms.Label
        Me.cboUnits = New System.Windows.Forms.ComboBox
        Me.txtLength = New System.Windows.Forms.TextBox
        Me.txtSign = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblLSBPos = New System.Windows.Forms.Label
        Me.lblNumber = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblLabel = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.tabStatistics = New System.Windows.Forms.TabPage
        Me.ctlRuntimeLabel = New RuntimeLabel
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.tabTriggers = New System.Windows.Forms.TabPage
        Me.grpTriggers = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnDropDown = New System.Windows.Forms.Button
        Me.lstDropDown = New System.Windows.Forms.ListBox
        Me.grdTriggers = New Ex_DataGrid
        Me.chkEnableTriggers = New System.Windows.Forms.CheckBox
        Me.tabNotes = New System.Windows.Forms.TabPage
        Me.ctlNotes = New Notes
        Me.ttpProperties = New System.Windows.Forms.ToolTip(Me.components)
        Me.imlIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.tabProperty.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.grpDataItemFormat.SuspendLayout()
        Me.pnlConversionValues.SuspendLayout()
        CType(Me.grdEnumList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlConversionProperties.SuspendLayout()
        Me.tabStatistics.SuspendLayout()
        Me.tabTriggers.SuspendLayout()
        Me.grpTriggers.SuspendLayout()
        CType(Me.grdTriggers, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tabProperty.Controls.Add(Me.tabTriggers)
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
        Me.tabGeneral.Controls.Add(Me.grpDataItemFormat)
        Me.tabGeneral.Controls.Add(Me.lblNumber)
        Me.tabGeneral.Controls.Add(Me.Label1)
        Me.tabGeneral.Controls.Add(Me.lblLabel)
        Me.tabGeneral.Controls.Add(Me.Label6)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Size = New System.Drawing.Size(336, 328)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
        '
        'grpDataItemFormat
        '
        Me.grpDataItemFormat.Controls.Add(Me.txtMSBPos)
        Me.grpDataItemFormat.Controls.Add(Me.pnlConversionValues)
        Me.grpDataItemFormat.Controls.Add(Me.pnlConversionProperties)
        Me.grpDataItemFormat.Controls.Add(Me.Label9)
        Me.grpDataItemFormat.Controls.Add(Me.cboConversionType)
        Me.grpDataItemFormat.Controls.Add(Me.lblLeftText)
        Me.grpDataItemFormat.Controls.Add(Me.Label17)
        Me.grpDataItemFormat.Controls.Add(Me.Label20)
        Me.grpDataItemFormat.Controls.Add(Me.Label18)
        Me.grpDataItemFormat.Controls.Add(Me.lblRightText)
        Me.grpDataItemFormat.Controls.Add(Me.lblMinimum)
        Me.grpDataItemFormat.Controls.Add(Me.lblMaximum)
        Me.grpDataItemFormat.Controls.Add(Me.lblLSBWeight)
        Me.grpDataItemFormat.Controls.Add(Me.Label37)
        Me.grpDataItemFormat.Controls.Add(Me.Label29)
        Me.grpDataItemFormat.Controls.Add(Me.Label38)
        Me.grpDataItemFormat.Controls.Add(Me.DataItemEntry)
        Me.grpDataItemFormat.Controls.Add(Me.Label15)
        Me.grpDataItemFormat.Controls.Add(Me.cboUnits)
        Me.grpDataItemFormat.Controls.Add(Me.txtLength)
        Me.grpDataItemFormat.Controls.Add(Me.txtSign)
        Me.grpDataItemFormat.Controls.Add(Me.Label5)
        Me.grpDataItemFormat.Controls.Add(Me.lblLSBPos)
        Me.grpDataItemFormat.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpDataItemFormat.Location = New System.Drawing.Point(16, 72)
        Me.grpDataItemFormat.Name = "grpDataItemFormat"
        Me.grpDataItemFormat.Size = New System.Drawing.Size(304, 240)
        Me.grpDataItemFormat.TabIndex = 0
        Me.grpDataItemFormat.TabStop = False
        Me.grpDataItemFormat.Text = "Data Item Format"
        '
        'txtMSBPos
        '
        Me.txtMSBPos.Location = New System.Drawing.Point(80, 115)
        Me.txtMSBPos.MaxLength = 2
        Me.txtMSBPos.Name = "txtMSBPos"
        Me.txtMSBPos.Size = New System.Drawing.Size(24, 20)
        Me.txtMSBPos.TabIndex = 3
        Me.txtMSBPos.Text = ""
        '
        'pnlConversionValues
        '
        Me.pnlConversionValues.Controls.Add(Me.grdEnumList)
        Me.pnlConversionValues.Controls.Add(Me.Label4)
        Me.pnlConversionValues.Location = New System.Drawing.Point(8, 45)
        Me.pnlConversionValues.Name = "pnlConversionValues"
        Me.pnlConversionValues.Size = New System.Drawing.Size(288, 64)
        Me.pnlConversionValues.TabIndex = 2
        '
        'grdEnumList
        '
        Me.grdEnumList.AllowColumnHeaderMouseDown = True
        Me.grdEnumList.AllowNavigation = False
        Me.grdEnumList.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdEnumList.CaptionVisible = False
        Me.grdEnumList.ColumnHeadersVisible = False
        Me.grdEnumList.DataMember = ""
        Me.grdEnumList.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdEnumList.Location = New System.Drawing.Point(72, 8)
        Me.grdEnumList.Name = "grdEnumList"
        Me.grdEnumList.ParentRowsVisible = False
        Me.grdEnumList.PreferredColumnWidth = 25
        Me.grdEnumList.RowHeadersVisible = False
        Me.grdEnumList.RowHeaderWidth = 0
        Me.grdEnumList.Size = New System.Drawing.Size(208, 56)
        Me.grdEnumList.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(0, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Values:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlConversionProperties
        '
        Me.pnlConversionProperties.Controls.Add(Me.Label16)
        Me.pnlConversionProperties.Controls.Add(Me.Label19)
        Me.pnlConversionProperties.Controls.Add(Me.Label12)
        Me.pnlConversionProperties.Controls.Add(Me.txtWeight)
        Me.pnlConversionProperties.Controls.Add(Me.cboPositive)
        Me.pnlConversionProperties.Controls.Add(Me.txtPrecision)
        Me.pnlConversionProperties.Controls.Add(Me.Label2)
        Me.pnlConversionProperties.Controls.Add(Me.cboNegative)
        Me.pnlConversionProperties.Location = New System.Drawing.Point(8, 45)
        Me.pnlConversionProperties.Name = "pnlConversionProperties"
        Me.pnlConversionProperties.Size = New System.Drawing.Size(288, 56)
        Me.pnlConversionProperties.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label16.Location = New System.Drawing.Point(8, 35)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 16)
        Me.Label16.TabIndex = 40
        Me.Label16.Text = "Positive:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label19.Location = New System.Drawing.Point(0, 11)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 16)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "MSB Weight:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Location = New System.Drawing.Point(160, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 13)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "Precision:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtWeight
        '
        Me.txtWeight.Location = New System.Drawing.Point(72, 8)
        Me.txtWeight.MaxLength = 30
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.Size = New System.Drawing.Size(80, 20)
        Me.txtWeight.TabIndex = 0
        Me.txtWeight.Text = ""
        '
        'cboPositive
        '
        Me.cboPositive.Items.AddRange(New Object() {"+", "N", "E", "L", "From", "Below"})
        Me.cboPositive.Location = New System.Drawing.Point(72, 32)
        Me.cboPositive.Name = "cboPositive"
        Me.cboPositive.Size = New System.Drawing.Size(56, 21)
        Me.cboPositive.TabIndex = 2
        '
        'txtPrecision
        '
        Me.txtPrecision.Location = New System.Drawing.Point(216, 8)
        Me.txtPrecision.MaxLength = 1
        Me.txtPrecision.Name = "txtPrecision"
        Me.txtPrecision.Size = New System.Drawing.Size(24, 20)
        Me.txtPrecision.TabIndex = 1
        Me.txtPrecision.Text = "0"
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(160, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Negative:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboNegative
        '
        Me.cboNegative.Items.AddRange(New Object() {"-", "S", "W", "R", "To", "Above"})
        Me.cboNegative.Location = New System.Drawing.Point(216, 32)
        Me.cboNegative.Name = "cboNegative"
        Me.cboNegative.Size = New System.Drawing.Size(56, 21)
        Me.cboNegative.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Location = New System.Drawing.Point(16, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "Conversion:"
        '
        'cboConversionType
        '
        Me.cboConversionType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboConversionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConversionType.Location = New System.Drawing.Point(80, 24)
        Me.cboConversionType.Name = "cboConversionType"
        Me.cboConversionType.Size = New System.Drawing.Size(104, 21)
        Me.cboConversionType.TabIndex = 0
        '
        'lblLeftText
        '
        Me.lblLeftText.Location = New System.Drawing.Point(21, 216)
        Me.lblLeftText.Name = "lblLeftText"
        Me.lblLeftText.Size = New System.Drawing.Size(45, 15)
        Me.lblLeftText.TabIndex = 26
        Me.lblLeftText.Text = "32"
        Me.lblLeftText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label17.Location = New System.Drawing.Point(24, 166)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 16)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Sign Pos:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label20
        '
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label20.Location = New System.Drawing.Point(32, 142)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 16)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "Length:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label18.Location = New System.Drawing.Point(16, 118)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 16)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "MSB:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRightText
        '
        Me.lblRightText.Location = New System.Drawing.Point(253, 216)
        Me.lblRightText.Name = "lblRightText"
        Me.lblRightText.Size = New System.Drawing.Size(32, 15)
        Me.lblRightText.TabIndex = 26
        Me.lblRightText.Text = "1"
        Me.lblRightText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMinimum
        '
        Me.lblMinimum.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMinimum.Location = New System.Drawing.Point(184, 133)
        Me.lblMinimum.Name = "lblMinimum"
        Me.lblMinimum.Size = New System.Drawing.Size(112, 16)
        Me.lblMinimum.TabIndex = 24
        Me.lblMinimum.Text = "0"
        Me.lblMinimum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMaximum
        '
        Me.lblMaximum.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMaximum.Location = New System.Drawing.Point(184, 115)
        Me.lblMaximum.Name = "lblMaximum"
        Me.lblMaximum.Size = New System.Drawing.Size(112, 16)
        Me.lblMaximum.TabIndex = 24
        Me.lblMaximum.Text = "0"
        Me.lblMaximum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLSBWeight
        '
        Me.lblLSBWeight.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblLSBWeight.Location = New System.Drawing.Point(184, 151)
        Me.lblLSBWeight.Name = "lblLSBWeight"
        Me.lblLSBWeight.Size = New System.Drawing.Size(112, 16)
        Me.lblLSBWeight.TabIndex = 24
        Me.lblLSBWeight.Text = "0"
        Me.lblLSBWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label37.Location = New System.Drawing.Point(120, 115)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(56, 16)
        Me.Label37.TabIndex = 3
        Me.Label37.Text = "Maximum:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label29
        '
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label29.Location = New System.Drawing.Point(120, 133)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(56, 16)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "Minimum:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label38
        '
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label38.Location = New System.Drawing.Point(120, 151)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(56, 16)
        Me.Label38.TabIndex = 3
        Me.Label38.Text = "LSB Value:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DataItemEntry
        '
        Me.DataItemEntry.BitFieldLabel = "Label"
        Me.DataItemEntry.DataLength = 1
        Me.DataItemEntry.EntryType = BitEntry.BitEntryType.ARINC429
        Me.DataItemEntry.FixedDataLength = False
        Me.DataItemEntry.Location = New System.Drawing.Point(24, 192)
        Me.DataItemEntry.LSB = 29
        Me.DataItemEntry.MSB = 29
        Me.DataItemEntry.Name = "DataItemEntry"
        Me.DataItemEntry.ReadOnly = False
        Me.DataItemEntry.SIGN = 0
        Me.DataItemEntry.Size = New System.Drawing.Size(296, 24)
        Me.DataItemEntry.TabIndex = 6
        Me.DataItemEntry.TabStop = False
        '
        'Label15
        '
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label15.Location = New System.Drawing.Point(192, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 16)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "Units:"
        '
        'cboUnits
        '
        Me.cboUnits.DropDownWidth = 100
        Me.cboUnits.Items.AddRange(New Object() {"%", "%Mac", "%RPM", "cc", "DDM", "Deg", "Deg/180", "Deg/Sec", "Deg C", "Deg/Min", "EPR", "Feet", "Feet/sec", "Feet/sec/sec", "Ft/Min", "g", "Hr:Min", "Knots", "Lbs", "Lbs/hr", "m/s", "Mach", "mB", "metres", "m Mach", "MHz", "N.M. Min", "PSI", "PSIA", "Ratio", "RPM"})
        Me.cboUnits.Location = New System.Drawing.Point(224, 24)
        Me.cboUnits.MaxDropDownItems = 10
        Me.cboUnits.Name = "cboUnits"
        Me.cboUnits.Size = New System.Drawing.Size(64, 21)
        Me.cboUnits.TabIndex = 1
        '
        'txtLength
        '
        Me.txtLength.Location = New System.Drawing.Point(80, 139)
        Me.txtLength.MaxLength = 2
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Size = New System.Drawing.Size(24, 20)
        Me.txtLength.TabIndex = 4
        Me.txtLength.Text = ""
        '
        'txtSign
        '
        Me.txtSign.Location = New System.Drawing.Point(80, 163)
        Me.txtSign.MaxLength = 2
        Me.txtSign.Name = "txtSign"
        Me.txtSign.Size = New System.Drawing.Size(24, 20)
        Me.txtSign.TabIndex = 5
        Me.txtSign.Text = ""
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(120, 169)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "LSB Pos:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLSBPos
        '
        Me.lblLSBPos.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblLSBPos.Location = New System.Drawing.Point(184, 169)
        Me.lblLSBPos.Name = "lblLSBPos"
        Me.lblLSBPos.Size = New System.Drawing.Size(112, 16)
        Me.lblLSBPos.TabIndex = 24
        Me.lblLSBPos.Text = "0"
        Me.lblLSBPos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Label1.Location = New System.Drawing.Point(18, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data Item No:"
        '
        'lblLabel
        '
        Me.lblLabel.Location = New System.Drawing.Point(152, 48)
        Me.lblLabel.Name = "lblLabel"
        Me.lblLabel.Size = New System.Drawing.Size(168, 16)
        Me.lblLabel.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(120, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Label:"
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
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRefresh.Location = New System.Drawing.Point(248, 296)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.TabIndex = 1
        Me.btnRefresh.Text = "&Refresh"
        '
        'tabTriggers
        '
        Me.tabTriggers.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabTriggers.Controls.Add(Me.grpTriggers)
        Me.tabTriggers.Location = New System.Drawing.Point(4, 22)
        Me.tabTriggers.Name = "tabTriggers"
        Me.tabTriggers.Size = New System.Drawing.Size(336, 328)
        Me.tabTriggers.TabIndex = 3
        Me.tabTriggers.Text = "Triggers"
        '
        'grpTriggers
        '
        Me.grpTriggers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTriggers.Controls.Add(Me.lstDropDown)
        Me.grpTriggers.Controls.Add(Me.Label3)
        Me.grpTriggers.Controls.Add(Me.btnDropDown)
        Me.grpTriggers.Controls.Add(Me.grdTriggers)
        Me.grpTriggers.Controls.Add(Me.chkEnableTriggers)
        Me.grpTriggers.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpTriggers.Location = New System.Drawing.Point(16, 48)
        Me.grpTriggers.Name = "grpTriggers"
        Me.grpTriggers.Size = New System.Drawing.Size(304, 264)
        Me.grpTriggers.TabIndex = 9
        Me.grpTriggers.TabStop = False
        Me.grpTriggers.Text = "Trigger Properties"
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(16, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(272, 32)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Define triggers below to create entries in the event marker file which accompanie" & _
        "s a log file."
        '
        'btnDropDown
        '
        Me.btnDropDown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDropDown.Image = CType(resources.GetObject("btnDropDown.Image"), System.Drawing.Image)
        Me.btnDropDown.Location = New System.Drawing.Point(256, 128)
        Me.btnDropDown.Name = "btnDropDown"
        Me.btnDropDown.Size = New System.Drawing.Size(16, 16)
        Me.btnDropDown.TabIndex = 11
        Me.btnDropDown.TabStop = False
        Me.btnDropDown.Visible = False
        '
        'lstDropDown
        '
        Me.lstDropDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstDropDown.Location = New System.Drawing.Point(168, 144)
        Me.lstDropDown.Name = "lstDropDown"
        Me.lstDropDown.Size = New System.Drawing.Size(104, 54)
        Me.lstDropDown.TabIndex = 12
        Me.lstDropDown.TabStop = False
        Me.lstDropDown.Visible = False
        '
        'grdTriggers
        '
        Me.grdTriggers.AllowColumnHeaderMouseDown = True
        Me.grdTriggers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdTriggers.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdTriggers.CaptionVisible = False
        Me.grdTriggers.DataMember = ""
        Me.grdTriggers.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdTriggers.Location = New System.Drawing.Point(16, 64)
        Me.grdTriggers.Name = "grdTriggers"
        Me.grdTriggers.ParentRowsVisible = False
        Me.grdTriggers.RowHeadersVisible = False
        Me.grdTriggers.Size = New System.Drawing.Size(272, 160)
        Me.grdTriggers.TabIndex = 1
        '
        'chkEnableTriggers
        '
        Me.chkEnableTriggers.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkEnableTriggers.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkEnableTriggers.Location = New System.Drawing.Point(16, 232)
        Me.chkEnableTriggers.Name = "chkEnableTriggers"
        Me.chkEnableTriggers.Size = New System.Drawing.Size(176, 24)
        Me.chkEnableTriggers.TabIndex = 0
        Me.chkEnableTriggers.Text = "Enable Triggers"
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
        'DataItem
        '
        Me.ApplyButtonVisible = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(362, 400)
        Me.Controls.Add(Me.tabProperty)
        Me.Name = "DataItem"
        Me.Text = ""
        Me.TitlePanelVisible = True
        Me.Controls.SetChildIndex(Me.tabProperty, 0)
        Me.tabProperty.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.grpDataItemFormat.ResumeLayout(False)
        Me.pnlConversionValues.ResumeLayout(False)
        CType(Me.grdEnumList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlConversionProperties.ResumeLayout(False)
        Me.tabStatistics.ResumeLayout(False)
        Me.tabTriggers.ResumeLayout(False)
        Me.grpTriggers.ResumeLayout(False)
        CType(Me.grdTriggers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabNotes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tabProperty As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tabStatistics As System.Windows.Forms.TabPage
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents ctlRuntimeLabel As RuntimeLabel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DataItemEntry As BitEntry
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents grpDataItemFormat As System.Windows.Forms.GroupBox
    Friend WithEvents cboConversionType As System.Windows.Forms.ComboBox
    Friend WithEvents cboUnits As System.Windows.Forms.ComboBox
    Friend WithEvents cboPositive As System.Windows.Forms.ComboBox
    Friend WithEvents txtWeight As System.Windows.Forms.TextBox
    Friend WithEvents pnlConversionProperties As System.Windows.Forms.Panel
    Friend WithEvents txtPrecision As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboNegative As System.Windows.Forms.ComboBox
    Friend WithEvents lblMinimum As System.Windows.Forms.Label
    Friend WithEvents lblMaximum As System.Windows.Forms.Label
    Friend WithEvents lblLSBWeight As System.Windows.Forms.Label
    Friend WithEvents lblLeftText As System.Windows.Forms.Label
    Friend WithEvents lblRightText As System.Windows.Forms.Label
    Friend WithEvents pnlConversionValues As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grdEnumList As Ex_DataGrid
    Friend WithEvents ttpProperties As System.Windows.Forms.ToolTip
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Friend WithEvents ctlNotes As Notes
    Friend WithEvents txtLength As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblLSBPos As System.Windows.Forms.Label
    Friend WithEvents txtMSBPos As System.Windows.Forms.TextBox
    Friend WithEvents txtSign As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblLabel As System.Windows.Forms.Label
    Friend WithEvents imlIcon As System.Windows.Forms.ImageList
    Friend WithEvents tabTriggers As System.Windows.Forms.TabPage
    Friend WithEvents btnDropDown As System.Windows.Forms.Button
    Friend WithEvents lstDropDown As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grdTriggers As Ex_DataGrid
    Friend WithEvents chkEnableTriggers As System.Windows.Forms.CheckBox
    Friend WithEvents grpTriggers As System.Windows.Forms.GroupBox

End Class
End Namespace

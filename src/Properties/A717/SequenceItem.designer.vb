Namespace Properties.A717
Partial Class SequenceItem

#Region " Windows Form Designer generated code "

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        'Required by Windows Form Designer
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents tabStatistics As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboFunc As System.Windows.Forms.ComboBox
    Friend WithEvents grdTransmitValues As Ex_DataGrid
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboSync As System.Windows.Forms.ComboBox
    Friend WithEvents cboSource As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblSubFrame As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtRaw As System.Windows.Forms.TextBox
    Friend WithEvents grpWordProperties As System.Windows.Forms.GroupBox
    Friend WithEvents grpDataItemValues As System.Windows.Forms.GroupBox
    Friend WithEvents cboSubFrame As System.Windows.Forms.ComboBox
    Friend WithEvents btnDropDown As System.Windows.Forms.Button
    Friend WithEvents imlIcon As System.Windows.Forms.ImageList
    Friend WithEvents tabProperty As System.Windows.Forms.TabControl
    Friend WithEvents ctlRuntimeWord As RuntimeWord
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents lstDropDown As System.Windows.Forms.ListBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SequenceItem))
        Me.tabProperty = New System.Windows.Forms.TabControl()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.grpDataItemValues = New System.Windows.Forms.GroupBox()
        Me.btnDropDown = New System.Windows.Forms.Button()
        Me.grdTransmitValues = New Ex_DataGrid()
        Me.grpWordProperties = New System.Windows.Forms.GroupBox()
        Me.txtRaw = New System.Windows.Forms.TextBox()
        Me.cboSource = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboFunc = New System.Windows.Forms.ComboBox()
        Me.cboSync = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboSubFrame = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblSubFrame = New System.Windows.Forms.Label()
        Me.lblNumber = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabStatistics = New System.Windows.Forms.TabPage()
        Me.ctlRuntimeWord = New RuntimeWord()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.lstDropDown = New System.Windows.Forms.ListBox()
        Me.imlIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.tabProperty.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.grpDataItemValues.SuspendLayout()
        CType(Me.grdTransmitValues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpWordProperties.SuspendLayout()
        Me.tabStatistics.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabProperty
        '
        Me.tabProperty.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.tabGeneral.Controls.Add(Me.grpWordProperties)
        Me.tabGeneral.Controls.Add(Me.Label2)
        Me.tabGeneral.Controls.Add(Me.lblSubFrame)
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
        Me.grpDataItemValues.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.grdTransmitValues.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        'grpWordProperties
        '
        Me.grpWordProperties.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpWordProperties.Controls.Add(Me.txtRaw)
        Me.grpWordProperties.Controls.Add(Me.cboSource)
        Me.grpWordProperties.Controls.Add(Me.Label6)
        Me.grpWordProperties.Controls.Add(Me.cboFunc)
        Me.grpWordProperties.Controls.Add(Me.cboSync)
        Me.grpWordProperties.Controls.Add(Me.Label10)
        Me.grpWordProperties.Controls.Add(Me.Label11)
        Me.grpWordProperties.Controls.Add(Me.Label3)
        Me.grpWordProperties.Controls.Add(Me.cboSubFrame)
        Me.grpWordProperties.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpWordProperties.Location = New System.Drawing.Point(16, 72)
        Me.grpWordProperties.Name = "grpWordProperties"
        Me.grpWordProperties.Size = New System.Drawing.Size(304, 104)
        Me.grpWordProperties.TabIndex = 0
        Me.grpWordProperties.TabStop = False
        Me.grpWordProperties.Text = "Word Properties"
        '
        'txtRaw
        '
        Me.txtRaw.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRaw.Enabled = False
        Me.txtRaw.Location = New System.Drawing.Point(56, 72)
        Me.txtRaw.MaxLength = 3
        Me.txtRaw.Name = "txtRaw"
        Me.txtRaw.Size = New System.Drawing.Size(32, 20)
        Me.txtRaw.TabIndex = 3
        Me.txtRaw.Text = ""
        '
        'cboSource
        '
        Me.cboSource.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSource.DropDownWidth = 216
        Me.cboSource.Location = New System.Drawing.Point(144, 24)
        Me.cboSource.Name = "cboSource"
        Me.cboSource.Size = New System.Drawing.Size(144, 21)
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
        'cboFunc
        '
        Me.cboFunc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFunc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFunc.DropDownWidth = 96
        Me.cboFunc.Items.AddRange(New Object() {"None", "Inc. Count"})
        Me.cboFunc.Location = New System.Drawing.Point(184, 48)
        Me.cboFunc.Name = "cboFunc"
        Me.cboFunc.Size = New System.Drawing.Size(104, 21)
        Me.cboFunc.TabIndex = 2
        '
        'cboSync
        '
        Me.cboSync.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSync.DropDownWidth = 96
        Me.cboSync.Items.AddRange(New Object() {"None", "001", "010", "011", "100", "101", "110", "111", "Long"})
        Me.cboSync.Location = New System.Drawing.Point(56, 48)
        Me.cboSync.MaxDropDownItems = 9
        Me.cboSync.Name = "cboSync"
        Me.cboSync.Size = New System.Drawing.Size(88, 21)
        Me.cboSync.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 16)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Sync:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(152, 51)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 16)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Func:"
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
        'cboSubFrame
        '
        Me.cboSubFrame.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubFrame.DropDownWidth = 88
        Me.cboSubFrame.Items.AddRange(New Object() {"Sub Frame 1", "Sub Frame 2", "Sub Frame 3", "Sub Frame 4"})
        Me.cboSubFrame.Location = New System.Drawing.Point(56, 24)
        Me.cboSubFrame.Name = "cboSubFrame"
        Me.cboSubFrame.Size = New System.Drawing.Size(88, 21)
        Me.cboSubFrame.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(147, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Sub Frame:"
        '
        'lblSubFrame
        '
        Me.lblSubFrame.AutoSize = True
        Me.lblSubFrame.Location = New System.Drawing.Point(208, 48)
        Me.lblSubFrame.Name = "lblSubFrame"
        Me.lblSubFrame.Size = New System.Drawing.Size(10, 16)
        Me.lblSubFrame.TabIndex = 3
        Me.lblSubFrame.Text = "?"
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
        Me.tabStatistics.Controls.Add(Me.ctlRuntimeWord)
        Me.tabStatistics.Controls.Add(Me.btnRefresh)
        Me.tabStatistics.Location = New System.Drawing.Point(4, 22)
        Me.tabStatistics.Name = "tabStatistics"
        Me.tabStatistics.Size = New System.Drawing.Size(336, 328)
        Me.tabStatistics.TabIndex = 2
        Me.tabStatistics.Text = "Statistics"
        '
        'ctlRuntimeWord
        '
        Me.ctlRuntimeWord.AutoScroll = True
        Me.ctlRuntimeWord.DataItem = Nothing
        Me.ctlRuntimeWord.DisplayFormat = Zeus_UI_Comp.Display.DISPLAY_FORMAT.HEX
        Me.ctlRuntimeWord.Location = New System.Drawing.Point(16, 48)
        Me.ctlRuntimeWord.Name = "ctlRuntimeWord"
        Me.ctlRuntimeWord.Size = New System.Drawing.Size(304, 240)
        Me.ctlRuntimeWord.TabIndex = 2
        Me.ctlRuntimeWord.Word = Nothing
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
        Me.grpWordProperties.ResumeLayout(False)
        Me.tabStatistics.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace

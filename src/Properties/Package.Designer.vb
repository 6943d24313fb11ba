Option Strict Off
Option Explicit On
Namespace Properties
Partial Public Class Package
    Inherits Zeus_UI_Comp.Properties.Base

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
    Friend WithEvents tabProperty As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabHardware As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboDefaultDeviceType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAuthor As System.Windows.Forms.TextBox
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents txtProject As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblCreated As System.Windows.Forms.Label
    Friend WithEvents lblModified As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grpChannelCounts As System.Windows.Forms.GroupBox
    Friend WithEvents grpMiscSettings As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtARINC429Rx As System.Windows.Forms.TextBox
    Friend WithEvents txtARINC429Tx As System.Windows.Forms.TextBox
    Friend WithEvents txtARINC717Rx As System.Windows.Forms.TextBox
    Friend WithEvents txtARINC717Tx As System.Windows.Forms.TextBox
    Friend WithEvents txtMILSTD1553 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblDefaultDeviceType As System.Windows.Forms.Label
    Friend WithEvents chkCreatePage As System.Windows.Forms.CheckBox
    Friend WithEvents chkCreateSet As System.Windows.Forms.CheckBox
    Friend WithEvents grpTargetDevice As System.Windows.Forms.GroupBox
    Friend WithEvents imlIcon As System.Windows.Forms.ImageList
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Package))
        Me.tabProperty = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.grpTargetDevice = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboDefaultDeviceType = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtAuthor = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCompany = New System.Windows.Forms.TextBox
        Me.txtProject = New System.Windows.Forms.TextBox
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.lblCreated = New System.Windows.Forms.Label
        Me.lblModified = New System.Windows.Forms.Label
        Me.tabHardware = New System.Windows.Forms.TabPage
        Me.grpChannelCounts = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtARINC429Rx = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtARINC429Tx = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtARINC717Rx = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtARINC717Tx = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtMILSTD1553 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblDefaultDeviceType = New System.Windows.Forms.Label
        Me.grpMiscSettings = New System.Windows.Forms.GroupBox
        Me.chkCreatePage = New System.Windows.Forms.CheckBox
        Me.chkCreateSet = New System.Windows.Forms.CheckBox
        Me.imlIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.tabProperty.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.grpTargetDevice.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabHardware.SuspendLayout()
        Me.grpChannelCounts.SuspendLayout()
        Me.grpMiscSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabProperty
        '
        Me.tabProperty.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right)
        Me.tabProperty.Controls.Add(Me.tabGeneral)
        Me.tabProperty.Controls.Add(Me.tabHardware)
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
        Me.tabGeneral.Controls.Add(Me.grpTargetDevice)
        Me.tabGeneral.Controls.Add(Me.GroupBox1)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Size = New System.Drawing.Size(336, 328)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
        '
        'grpTargetDevice
        '
        Me.grpTargetDevice.Controls.Add(Me.Label1)
        Me.grpTargetDevice.Controls.Add(Me.cboDefaultDeviceType)
        Me.grpTargetDevice.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpTargetDevice.Location = New System.Drawing.Point(16, 248)
        Me.grpTargetDevice.Name = "grpTargetDevice"
        Me.grpTargetDevice.Size = New System.Drawing.Size(304, 64)
        Me.grpTargetDevice.TabIndex = 1
        Me.grpTargetDevice.TabStop = False
        Me.grpTargetDevice.Text = "Target Device"
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(11, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Default Device Type:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboDefaultDeviceType
        '
        Me.cboDefaultDeviceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefaultDeviceType.Location = New System.Drawing.Point(128, 24)
        Me.cboDefaultDeviceType.Name = "cboDefaultDeviceType"
        Me.cboDefaultDeviceType.Size = New System.Drawing.Size(160, 21)
        Me.cboDefaultDeviceType.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtAuthor)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtCompany)
        Me.GroupBox1.Controls.Add(Me.txtProject)
        Me.GroupBox1.Controls.Add(Me.txtDescription)
        Me.GroupBox1.Controls.Add(Me.lblCreated)
        Me.GroupBox1.Controls.Add(Me.lblModified)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(16, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 192)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Package Properties"
        '
        'txtAuthor
        '
        Me.txtAuthor.Location = New System.Drawing.Point(80, 24)
        Me.txtAuthor.Name = "txtAuthor"
        Me.txtAuthor.Size = New System.Drawing.Size(88, 20)
        Me.txtAuthor.TabIndex = 0
        Me.txtAuthor.Text = ""
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(8, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Author:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(8, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Company:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(8, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Project:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(8, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Description:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCompany
        '
        Me.txtCompany.Location = New System.Drawing.Point(80, 48)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(88, 20)
        Me.txtCompany.TabIndex = 1
        Me.txtCompany.Text = ""
        '
        'txtProject
        '
        Me.txtProject.Location = New System.Drawing.Point(80, 72)
        Me.txtProject.Name = "txtProject"
        Me.txtProject.Size = New System.Drawing.Size(208, 20)
        Me.txtProject.TabIndex = 2
        Me.txtProject.Text = ""
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(80, 96)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(208, 80)
        Me.txtDescription.TabIndex = 3
        Me.txtDescription.Text = ""
        '
        'lblCreated
        '
        Me.lblCreated.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCreated.Location = New System.Drawing.Point(168, 27)
        Me.lblCreated.Name = "lblCreated"
        Me.lblCreated.Size = New System.Drawing.Size(120, 14)
        Me.lblCreated.TabIndex = 1
        Me.lblCreated.Text = "Created:"
        Me.lblCreated.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblModified
        '
        Me.lblModified.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblModified.Location = New System.Drawing.Point(168, 51)
        Me.lblModified.Name = "lblModified"
        Me.lblModified.Size = New System.Drawing.Size(120, 14)
        Me.lblModified.TabIndex = 1
        Me.lblModified.Text = "Modified:"
        Me.lblModified.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tabHardware
        '
        Me.tabHardware.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabHardware.Controls.Add(Me.grpChannelCounts)
        Me.tabHardware.Controls.Add(Me.grpMiscSettings)
        Me.tabHardware.Location = New System.Drawing.Point(4, 22)
        Me.tabHardware.Name = "tabHardware"
        Me.tabHardware.Size = New System.Drawing.Size(336, 328)
        Me.tabHardware.TabIndex = 2
        Me.tabHardware.Text = "Hardware"
        '
        'grpChannelCounts
        '
        Me.grpChannelCounts.Controls.Add(Me.Label13)
        Me.grpChannelCounts.Controls.Add(Me.txtARINC429Rx)
        Me.grpChannelCounts.Controls.Add(Me.Label6)
        Me.grpChannelCounts.Controls.Add(Me.txtARINC429Tx)
        Me.grpChannelCounts.Controls.Add(Me.Label11)
        Me.grpChannelCounts.Controls.Add(Me.Label12)
        Me.grpChannelCounts.Controls.Add(Me.txtARINC717Rx)
        Me.grpChannelCounts.Controls.Add(Me.Label7)
        Me.grpChannelCounts.Controls.Add(Me.txtARINC717Tx)
        Me.grpChannelCounts.Controls.Add(Me.Label8)
        Me.grpChannelCounts.Controls.Add(Me.Label9)
        Me.grpChannelCounts.Controls.Add(Me.Label10)
        Me.grpChannelCounts.Controls.Add(Me.txtMILSTD1553)
        Me.grpChannelCounts.Controls.Add(Me.Label14)
        Me.grpChannelCounts.Controls.Add(Me.lblDefaultDeviceType)
        Me.grpChannelCounts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpChannelCounts.Location = New System.Drawing.Point(16, 48)
        Me.grpChannelCounts.Name = "grpChannelCounts"
        Me.grpChannelCounts.Size = New System.Drawing.Size(304, 168)
        Me.grpChannelCounts.TabIndex = 0
        Me.grpChannelCounts.TabStop = False
        Me.grpChannelCounts.Text = "Channel Counts"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 120)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(288, 40)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "If targeting a particular device, leave the channel counts as defined, after sele" & _
        "cting the default device type."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtARINC429Rx
        '
        Me.txtARINC429Rx.Location = New System.Drawing.Point(144, 45)
        Me.txtARINC429Rx.MaxLength = 2
        Me.txtARINC429Rx.Name = "txtARINC429Rx"
        Me.txtARINC429Rx.Size = New System.Drawing.Size(24, 20)
        Me.txtARINC429Rx.TabIndex = 0
        Me.txtARINC429Rx.Text = "0"
        Me.txtARINC429Rx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(16, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "ARINC 429 Channels:"
        '
        'txtARINC429Tx
        '
        Me.txtARINC429Tx.Location = New System.Drawing.Point(200, 45)
        Me.txtARINC429Tx.MaxLength = 2
        Me.txtARINC429Tx.Name = "txtARINC429Tx"
        Me.txtARINC429Tx.Size = New System.Drawing.Size(24, 20)
        Me.txtARINC429Tx.TabIndex = 1
        Me.txtARINC429Tx.Text = "0"
        Me.txtARINC429Tx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Location = New System.Drawing.Point(171, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Rx"
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Location = New System.Drawing.Point(227, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 16)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Tx"
        '
        'txtARINC717Rx
        '
        Me.txtARINC717Rx.Location = New System.Drawing.Point(144, 69)
        Me.txtARINC717Rx.MaxLength = 2
        Me.txtARINC717Rx.Name = "txtARINC717Rx"
        Me.txtARINC717Rx.Size = New System.Drawing.Size(24, 20)
        Me.txtARINC717Rx.TabIndex = 2
        Me.txtARINC717Rx.Text = "0"
        Me.txtARINC717Rx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(16, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "ARINC 717 Channels:"
        '
        'txtARINC717Tx
        '
        Me.txtARINC717Tx.Location = New System.Drawing.Point(200, 69)
        Me.txtARINC717Tx.MaxLength = 2
        Me.txtARINC717Tx.Name = "txtARINC717Tx"
        Me.txtARINC717Tx.Size = New System.Drawing.Size(24, 20)
        Me.txtARINC717Tx.TabIndex = 3
        Me.txtARINC717Tx.Text = "0"
        Me.txtARINC717Tx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Location = New System.Drawing.Point(227, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Tx"
        '
        'Label9
        '
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Location = New System.Drawing.Point(171, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Rx"
        '
        'Label10
        '
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.Location = New System.Drawing.Point(16, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "MIL-STD 1553 Channels:"
        '
        'txtMILSTD1553
        '
        Me.txtMILSTD1553.Location = New System.Drawing.Point(148, 93)
        Me.txtMILSTD1553.MaxLength = 1
        Me.txtMILSTD1553.Name = "txtMILSTD1553"
        Me.txtMILSTD1553.Size = New System.Drawing.Size(16, 20)
        Me.txtMILSTD1553.TabIndex = 4
        Me.txtMILSTD1553.Text = "0"
        Me.txtMILSTD1553.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label14.Location = New System.Drawing.Point(16, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 16)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Default Device Type:"
        '
        'lblDefaultDeviceType
        '
        Me.lblDefaultDeviceType.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblDefaultDeviceType.Location = New System.Drawing.Point(144, 24)
        Me.lblDefaultDeviceType.Name = "lblDefaultDeviceType"
        Me.lblDefaultDeviceType.Size = New System.Drawing.Size(152, 16)
        Me.lblDefaultDeviceType.TabIndex = 6
        Me.lblDefaultDeviceType.Text = "<none>"
        '
        'grpMiscSettings
        '
        Me.grpMiscSettings.Controls.Add(Me.chkCreatePage)
        Me.grpMiscSettings.Controls.Add(Me.chkCreateSet)
        Me.grpMiscSettings.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpMiscSettings.Location = New System.Drawing.Point(16, 224)
        Me.grpMiscSettings.Name = "grpMiscSettings"
        Me.grpMiscSettings.Size = New System.Drawing.Size(304, 88)
        Me.grpMiscSettings.TabIndex = 1
        Me.grpMiscSettings.TabStop = False
        Me.grpMiscSettings.Text = "Misc Settings"
        '
        'chkCreatePage
        '
        Me.chkCreatePage.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCreatePage.Checked = True
        Me.chkCreatePage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreatePage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkCreatePage.Location = New System.Drawing.Point(24, 24)
        Me.chkCreatePage.Name = "chkCreatePage"
        Me.chkCreatePage.Size = New System.Drawing.Size(240, 24)
        Me.chkCreatePage.TabIndex = 0
        Me.chkCreatePage.Text = "Create default Page Group and Page:"
        '
        'chkCreateSet
        '
        Me.chkCreateSet.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCreateSet.Checked = True
        Me.chkCreateSet.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreateSet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkCreateSet.Location = New System.Drawing.Point(24, 48)
        Me.chkCreateSet.Name = "chkCreateSet"
        Me.chkCreateSet.Size = New System.Drawing.Size(240, 24)
        Me.chkCreateSet.TabIndex = 0
        Me.chkCreateSet.Text = "Create default Set for transmitters:"
        '
        'imlIcon
        '
        Me.imlIcon.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imlIcon.ImageSize = New System.Drawing.Size(32, 32)
        Me.imlIcon.ImageStream = CType(resources.GetObject("imlIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlIcon.TransparentColor = System.Drawing.Color.Magenta
        '
        'Package
        '
        Me.ApplyButtonVisible = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(362, 400)
        Me.Controls.Add(Me.tabProperty)
        Me.Name = "Package"
        Me.Text = ""
        Me.TitlePanelVisible = True
        Me.Controls.SetChildIndex(Me.tabProperty, 0)
        Me.tabProperty.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.grpTargetDevice.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.tabHardware.ResumeLayout(False)
        Me.grpChannelCounts.ResumeLayout(False)
        Me.grpMiscSettings.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace

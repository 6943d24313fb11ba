Namespace Properties.Display
Partial Class PageItem
    Inherits Zeus_UI_Comp.Properties.Base

    'UserControl overrides dispose to clean up the component list.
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnPageItemCaptionFont As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtFont As System.Windows.Forms.TextBox
    Friend WithEvents picForeColour As System.Windows.Forms.PictureBox
    Friend WithEvents picBackColour As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents txtTabIndex As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkTabStop As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkVisible As System.Windows.Forms.CheckBox
    Friend WithEvents mnuBackColour As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuTransparent As System.Windows.Forms.MenuItem
    Friend WithEvents picTransparent As System.Windows.Forms.PictureBox
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Friend WithEvents ctlNotes As Zeus_UI_Comp.Properties.Notes
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBorderWidth As System.Windows.Forms.TextBox
    Friend WithEvents grpBehaviour As System.Windows.Forms.GroupBox
    Friend WithEvents grpAppearance As System.Windows.Forms.GroupBox
    Friend WithEvents cboTextAlign As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents picBorderColour As System.Windows.Forms.PictureBox
    Friend WithEvents imlIcon As System.Windows.Forms.ImageList
    'The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PageItem))
        Me.tabProperty = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.grpBehaviour = New System.Windows.Forms.GroupBox
        Me.chkTabStop = New System.Windows.Forms.CheckBox
        Me.txtTabIndex = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkEnabled = New System.Windows.Forms.CheckBox
        Me.chkVisible = New System.Windows.Forms.CheckBox
        Me.grpAppearance = New System.Windows.Forms.GroupBox
        Me.cboTextAlign = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtText = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.picBackColour = New System.Windows.Forms.PictureBox
        Me.mnuBackColour = New System.Windows.Forms.ContextMenu
        Me.mnuTransparent = New System.Windows.Forms.MenuItem
        Me.Label18 = New System.Windows.Forms.Label
        Me.picForeColour = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.picBorderColour = New System.Windows.Forms.PictureBox
        Me.txtFont = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnPageItemCaptionFont = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtBorderWidth = New System.Windows.Forms.TextBox
        Me.picTransparent = New System.Windows.Forms.PictureBox
        Me.lblNumber = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblType = New System.Windows.Forms.Label
        Me.tabNotes = New System.Windows.Forms.TabPage
        Me.ctlNotes = New Zeus_UI_Comp.Properties.Notes
        Me.imlIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.tabProperty.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.grpBehaviour.SuspendLayout()
        Me.grpAppearance.SuspendLayout()
        Me.tabNotes.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabProperty
        '
        Me.tabProperty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabProperty.Controls.Add(Me.tabGeneral)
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
        Me.tabGeneral.Controls.Add(Me.grpBehaviour)
        Me.tabGeneral.Controls.Add(Me.grpAppearance)
        Me.tabGeneral.Controls.Add(Me.picTransparent)
        Me.tabGeneral.Controls.Add(Me.lblNumber)
        Me.tabGeneral.Controls.Add(Me.Label1)
        Me.tabGeneral.Controls.Add(Me.Label2)
        Me.tabGeneral.Controls.Add(Me.lblType)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Size = New System.Drawing.Size(336, 328)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
        '
        'grpBehaviour
        '
        Me.grpBehaviour.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBehaviour.Controls.Add(Me.chkTabStop)
        Me.grpBehaviour.Controls.Add(Me.txtTabIndex)
        Me.grpBehaviour.Controls.Add(Me.Label4)
        Me.grpBehaviour.Controls.Add(Me.chkEnabled)
        Me.grpBehaviour.Controls.Add(Me.chkVisible)
        Me.grpBehaviour.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpBehaviour.Location = New System.Drawing.Point(16, 248)
        Me.grpBehaviour.Name = "grpBehaviour"
        Me.grpBehaviour.Size = New System.Drawing.Size(304, 64)
        Me.grpBehaviour.TabIndex = 1
        Me.grpBehaviour.TabStop = False
        Me.grpBehaviour.Tag = "High"
        Me.grpBehaviour.Text = "Behaviour"
        '
        'chkTabStop
        '
        Me.chkTabStop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTabStop.Location = New System.Drawing.Point(112, 21)
        Me.chkTabStop.Name = "chkTabStop"
        Me.chkTabStop.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkTabStop.Size = New System.Drawing.Size(72, 16)
        Me.chkTabStop.TabIndex = 1
        Me.chkTabStop.Text = ":Tab Stop"
        '
        'txtTabIndex
        '
        Me.txtTabIndex.Location = New System.Drawing.Point(256, 19)
        Me.txtTabIndex.MaxLength = 3
        Me.txtTabIndex.Name = "txtTabIndex"
        Me.txtTabIndex.Size = New System.Drawing.Size(32, 20)
        Me.txtTabIndex.TabIndex = 2
        Me.txtTabIndex.Text = "0"
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(192, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Tab Index:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkEnabled
        '
        Me.chkEnabled.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkEnabled.Location = New System.Drawing.Point(32, 21)
        Me.chkEnabled.Name = "chkEnabled"
        Me.chkEnabled.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkEnabled.Size = New System.Drawing.Size(72, 16)
        Me.chkEnabled.TabIndex = 0
        Me.chkEnabled.Text = ":Enabled"
        '
        'chkVisible
        '
        Me.chkVisible.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkVisible.Location = New System.Drawing.Point(40, 40)
        Me.chkVisible.Name = "chkVisible"
        Me.chkVisible.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkVisible.Size = New System.Drawing.Size(64, 16)
        Me.chkVisible.TabIndex = 3
        Me.chkVisible.Text = ":Visible"
        '
        'grpAppearance
        '
        Me.grpAppearance.Controls.Add(Me.cboTextAlign)
        Me.grpAppearance.Controls.Add(Me.Label6)
        Me.grpAppearance.Controls.Add(Me.Label3)
        Me.grpAppearance.Controls.Add(Me.txtText)
        Me.grpAppearance.Controls.Add(Me.Label16)
        Me.grpAppearance.Controls.Add(Me.picBackColour)
        Me.grpAppearance.Controls.Add(Me.Label18)
        Me.grpAppearance.Controls.Add(Me.picForeColour)
        Me.grpAppearance.Controls.Add(Me.Label8)
        Me.grpAppearance.Controls.Add(Me.picBorderColour)
        Me.grpAppearance.Controls.Add(Me.txtFont)
        Me.grpAppearance.Controls.Add(Me.Label15)
        Me.grpAppearance.Controls.Add(Me.btnPageItemCaptionFont)
        Me.grpAppearance.Controls.Add(Me.Label5)
        Me.grpAppearance.Controls.Add(Me.txtBorderWidth)
        Me.grpAppearance.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpAppearance.Location = New System.Drawing.Point(16, 88)
        Me.grpAppearance.Name = "grpAppearance"
        Me.grpAppearance.Size = New System.Drawing.Size(304, 152)
        Me.grpAppearance.TabIndex = 0
        Me.grpAppearance.TabStop = False
        Me.grpAppearance.Text = "Appearance"
        '
        'cboTextAlign
        '
        Me.cboTextAlign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTextAlign.Items.AddRange(New Object() {"Top Left", "Top Center", "Top Right", "Middle Left", "Middle Center", "Middle Right", "Bottom Left", "Bottom Center", "Bottom Right"})
        Me.cboTextAlign.Location = New System.Drawing.Point(96, 120)
        Me.cboTextAlign.Name = "cboTextAlign"
        Me.cboTextAlign.Size = New System.Drawing.Size(121, 21)
        Me.cboTextAlign.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(32, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "Text Align:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(48, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Text:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(96, 96)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(192, 20)
        Me.txtText.TabIndex = 5
        Me.txtText.Text = ""
        '
        'Label16
        '
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label16.Location = New System.Drawing.Point(24, 51)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 16)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "Fore Colour:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picBackColour
        '
        Me.picBackColour.BackColor = System.Drawing.Color.White
        Me.picBackColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picBackColour.ContextMenu = Me.mnuBackColour
        Me.picBackColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBackColour.Location = New System.Drawing.Point(96, 24)
        Me.picBackColour.Name = "picBackColour"
        Me.picBackColour.Size = New System.Drawing.Size(21, 20)
        Me.picBackColour.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBackColour.TabIndex = 6
        Me.picBackColour.TabStop = False
        Me.picBackColour.Tag = ""
        '
        'mnuBackColour
        '
        Me.mnuBackColour.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTransparent})
        '
        'mnuTransparent
        '
        Me.mnuTransparent.Index = 0
        Me.mnuTransparent.Text = "Transparent"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(16, 27)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 16)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Back Colour:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picForeColour
        '
        Me.picForeColour.BackColor = System.Drawing.Color.White
        Me.picForeColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picForeColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picForeColour.Location = New System.Drawing.Point(96, 48)
        Me.picForeColour.Name = "picForeColour"
        Me.picForeColour.Size = New System.Drawing.Size(21, 20)
        Me.picForeColour.TabIndex = 23
        Me.picForeColour.TabStop = False
        Me.picForeColour.Tag = ""
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Location = New System.Drawing.Point(16, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 16)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Border Colour:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picBorderColour
        '
        Me.picBorderColour.BackColor = System.Drawing.Color.White
        Me.picBorderColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picBorderColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBorderColour.Location = New System.Drawing.Point(96, 72)
        Me.picBorderColour.Name = "picBorderColour"
        Me.picBorderColour.Size = New System.Drawing.Size(21, 20)
        Me.picBorderColour.TabIndex = 23
        Me.picBorderColour.TabStop = False
        Me.picBorderColour.Tag = ""
        '
        'txtFont
        '
        Me.txtFont.Location = New System.Drawing.Point(168, 24)
        Me.txtFont.Name = "txtFont"
        Me.txtFont.ReadOnly = True
        Me.txtFont.Size = New System.Drawing.Size(96, 20)
        Me.txtFont.TabIndex = 2
        Me.txtFont.TabStop = False
        Me.txtFont.Text = ""
        '
        'Label15
        '
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label15.Location = New System.Drawing.Point(120, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 16)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Font:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnPageItemCaptionFont
        '
        Me.btnPageItemCaptionFont.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPageItemCaptionFont.Location = New System.Drawing.Point(264, 24)
        Me.btnPageItemCaptionFont.Name = "btnPageItemCaptionFont"
        Me.btnPageItemCaptionFont.Size = New System.Drawing.Size(22, 20)
        Me.btnPageItemCaptionFont.TabIndex = 3
        Me.btnPageItemCaptionFont.Text = "..."
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(128, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 16)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Width:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBorderWidth
        '
        Me.txtBorderWidth.Location = New System.Drawing.Point(168, 72)
        Me.txtBorderWidth.MaxLength = 2
        Me.txtBorderWidth.Name = "txtBorderWidth"
        Me.txtBorderWidth.Size = New System.Drawing.Size(24, 20)
        Me.txtBorderWidth.TabIndex = 4
        Me.txtBorderWidth.Text = ""
        '
        'picTransparent
        '
        Me.picTransparent.Image = CType(resources.GetObject("picTransparent.Image"), System.Drawing.Image)
        Me.picTransparent.Location = New System.Drawing.Point(304, 16)
        Me.picTransparent.Name = "picTransparent"
        Me.picTransparent.Size = New System.Drawing.Size(16, 16)
        Me.picTransparent.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTransparent.TabIndex = 4
        Me.picTransparent.TabStop = False
        Me.picTransparent.Visible = False
        '
        'lblNumber
        '
        Me.lblNumber.Location = New System.Drawing.Point(88, 48)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(32, 16)
        Me.lblNumber.TabIndex = 1
        Me.lblNumber.Text = "0"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Page Item No:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Type:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblType
        '
        Me.lblType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblType.Location = New System.Drawing.Point(88, 64)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(232, 16)
        Me.lblType.TabIndex = 1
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
        Me.imlIcon.ImageSize = New System.Drawing.Size(32, 32)
        Me.imlIcon.ImageStream = CType(resources.GetObject("imlIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlIcon.TransparentColor = System.Drawing.Color.Magenta
        '
        'PageItem
        '
        Me.ApplyButtonVisible = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(362, 400)
        Me.Controls.Add(Me.tabProperty)
        Me.Name = "PageItem"
        Me.Text = ""
        Me.TitlePanelVisible = True
        Me.Controls.SetChildIndex(Me.tabProperty, 0)
        Me.tabProperty.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.grpBehaviour.ResumeLayout(False)
        Me.grpAppearance.ResumeLayout(False)
        Me.tabNotes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace

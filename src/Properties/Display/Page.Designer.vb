Namespace Properties.Display
Partial Class Page
    Inherits Zeus_UI_Comp.Properties.Base

    'Page overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents tabProperty As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtFont As System.Windows.Forms.TextBox
    Friend WithEvents picForeColour As System.Windows.Forms.PictureBox
    Friend WithEvents picBackColour As System.Windows.Forms.PictureBox
    Friend WithEvents grpPageSettings As System.Windows.Forms.GroupBox
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Friend WithEvents ctlNotes As Zeus_UI_Comp.Properties.Notes
    Friend WithEvents imlIcon As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCaptionFont As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCaptionFont As System.Windows.Forms.TextBox
    Friend WithEvents btnFont As System.Windows.Forms.Button
    Friend WithEvents picCaptionForeColour As System.Windows.Forms.PictureBox
    Friend WithEvents txtImage As System.Windows.Forms.TextBox
    Friend WithEvents btnImage As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkCreatePageTitleLabel As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayErrorFlags As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Page))
        Me.tabProperty = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.chkDisplayErrorFlags = New System.Windows.Forms.CheckBox
        Me.chkCreatePageTitleLabel = New System.Windows.Forms.CheckBox
        Me.grpPageSettings = New System.Windows.Forms.GroupBox
        Me.txtImage = New System.Windows.Forms.TextBox
        Me.btnImage = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.picBackColour = New System.Windows.Forms.PictureBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.picForeColour = New System.Windows.Forms.PictureBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnFont = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtFont = New System.Windows.Forms.TextBox
        Me.lblNumber = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.picCaptionForeColour = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnCaptionFont = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCaptionFont = New System.Windows.Forms.TextBox
        Me.tabNotes = New System.Windows.Forms.TabPage
        Me.ctlNotes = New Zeus_UI_Comp.Properties.Notes
        Me.imlIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.tabProperty.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.grpPageSettings.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabNotes.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabProperty
        '
        Me.tabProperty.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.tabGeneral.Controls.Add(Me.chkDisplayErrorFlags)
        Me.tabGeneral.Controls.Add(Me.chkCreatePageTitleLabel)
        Me.tabGeneral.Controls.Add(Me.grpPageSettings)
        Me.tabGeneral.Controls.Add(Me.lblNumber)
        Me.tabGeneral.Controls.Add(Me.Label1)
        Me.tabGeneral.Controls.Add(Me.GroupBox1)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Size = New System.Drawing.Size(336, 328)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
        '
        'chkDisplayErrorFlags
        '
        Me.chkDisplayErrorFlags.Checked = True
        Me.chkDisplayErrorFlags.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayErrorFlags.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDisplayErrorFlags.Location = New System.Drawing.Point(16, 272)
        Me.chkDisplayErrorFlags.Name = "chkDisplayErrorFlags"
        Me.chkDisplayErrorFlags.Size = New System.Drawing.Size(152, 24)
        Me.chkDisplayErrorFlags.TabIndex = 3
        Me.chkDisplayErrorFlags.Text = "Display Error Flags"
        '
        'chkCreatePageTitleLabel
        '
        Me.chkCreatePageTitleLabel.Checked = True
        Me.chkCreatePageTitleLabel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCreatePageTitleLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkCreatePageTitleLabel.Location = New System.Drawing.Point(16, 296)
        Me.chkCreatePageTitleLabel.Name = "chkCreatePageTitleLabel"
        Me.chkCreatePageTitleLabel.Size = New System.Drawing.Size(152, 24)
        Me.chkCreatePageTitleLabel.TabIndex = 2
        Me.chkCreatePageTitleLabel.Text = "Create Page Title Label"
        Me.chkCreatePageTitleLabel.Visible = False
        '
        'grpPageSettings
        '
        Me.grpPageSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPageSettings.Controls.Add(Me.txtImage)
        Me.grpPageSettings.Controls.Add(Me.btnImage)
        Me.grpPageSettings.Controls.Add(Me.Label2)
        Me.grpPageSettings.Controls.Add(Me.picBackColour)
        Me.grpPageSettings.Controls.Add(Me.Label18)
        Me.grpPageSettings.Controls.Add(Me.picForeColour)
        Me.grpPageSettings.Controls.Add(Me.Label16)
        Me.grpPageSettings.Controls.Add(Me.btnFont)
        Me.grpPageSettings.Controls.Add(Me.Label15)
        Me.grpPageSettings.Controls.Add(Me.txtFont)
        Me.grpPageSettings.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpPageSettings.Location = New System.Drawing.Point(16, 72)
        Me.grpPageSettings.Name = "grpPageSettings"
        Me.grpPageSettings.Size = New System.Drawing.Size(304, 104)
        Me.grpPageSettings.TabIndex = 0
        Me.grpPageSettings.TabStop = False
        Me.grpPageSettings.Tag = "High"
        Me.grpPageSettings.Text = "Page Settings"
        '
        'txtImage
        '
        Me.txtImage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImage.Location = New System.Drawing.Point(80, 72)
        Me.txtImage.Name = "txtImage"
        Me.txtImage.ReadOnly = True
        Me.txtImage.Size = New System.Drawing.Size(184, 20)
        Me.txtImage.TabIndex = 32
        Me.txtImage.TabStop = False
        Me.txtImage.Text = ""
        '
        'btnImage
        '
        Me.btnImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnImage.Location = New System.Drawing.Point(264, 72)
        Me.btnImage.Name = "btnImage"
        Me.btnImage.Size = New System.Drawing.Size(22, 20)
        Me.btnImage.TabIndex = 33
        Me.btnImage.Text = "..."
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Image:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picBackColour
        '
        Me.picBackColour.BackColor = System.Drawing.Color.White
        Me.picBackColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picBackColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBackColour.Location = New System.Drawing.Point(200, 24)
        Me.picBackColour.Name = "picBackColour"
        Me.picBackColour.Size = New System.Drawing.Size(21, 20)
        Me.picBackColour.TabIndex = 6
        Me.picBackColour.TabStop = False
        Me.picBackColour.Tag = ""
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(128, 27)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 16)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Back Colour:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picForeColour
        '
        Me.picForeColour.BackColor = System.Drawing.Color.White
        Me.picForeColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picForeColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picForeColour.Location = New System.Drawing.Point(80, 24)
        Me.picForeColour.Name = "picForeColour"
        Me.picForeColour.Size = New System.Drawing.Size(21, 20)
        Me.picForeColour.TabIndex = 23
        Me.picForeColour.TabStop = False
        Me.picForeColour.Tag = ""
        '
        'Label16
        '
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label16.Location = New System.Drawing.Point(8, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 16)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "Fore Colour:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnFont
        '
        Me.btnFont.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFont.Location = New System.Drawing.Point(264, 48)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.Size = New System.Drawing.Size(22, 20)
        Me.btnFont.TabIndex = 1
        Me.btnFont.Text = "..."
        '
        'Label15
        '
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label15.Location = New System.Drawing.Point(32, 51)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 16)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Font:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFont
        '
        Me.txtFont.Location = New System.Drawing.Point(80, 48)
        Me.txtFont.Name = "txtFont"
        Me.txtFont.ReadOnly = True
        Me.txtFont.Size = New System.Drawing.Size(184, 20)
        Me.txtFont.TabIndex = 0
        Me.txtFont.TabStop = False
        Me.txtFont.Text = ""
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
        Me.Label1.Text = "Page No:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.picCaptionForeColour)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.btnCaptionFont)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtCaptionFont)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(16, 184)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 80)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "High"
        Me.GroupBox1.Text = "Default Page Item Label Properties"
        '
        'picCaptionForeColour
        '
        Me.picCaptionForeColour.BackColor = System.Drawing.Color.White
        Me.picCaptionForeColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picCaptionForeColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCaptionForeColour.Location = New System.Drawing.Point(80, 24)
        Me.picCaptionForeColour.Name = "picCaptionForeColour"
        Me.picCaptionForeColour.Size = New System.Drawing.Size(21, 20)
        Me.picCaptionForeColour.TabIndex = 23
        Me.picCaptionForeColour.TabStop = False
        Me.picCaptionForeColour.Tag = ""
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(8, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Fore Colour:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCaptionFont
        '
        Me.btnCaptionFont.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCaptionFont.Location = New System.Drawing.Point(264, 48)
        Me.btnCaptionFont.Name = "btnCaptionFont"
        Me.btnCaptionFont.Size = New System.Drawing.Size(22, 20)
        Me.btnCaptionFont.TabIndex = 1
        Me.btnCaptionFont.Text = "..."
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(32, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Font:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCaptionFont
        '
        Me.txtCaptionFont.Location = New System.Drawing.Point(80, 48)
        Me.txtCaptionFont.Name = "txtCaptionFont"
        Me.txtCaptionFont.ReadOnly = True
        Me.txtCaptionFont.Size = New System.Drawing.Size(184, 20)
        Me.txtCaptionFont.TabIndex = 0
        Me.txtCaptionFont.TabStop = False
        Me.txtCaptionFont.Text = ""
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
        'Page
        '
        Me.ApplyButtonVisible = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(362, 400)
        Me.Controls.Add(Me.tabProperty)
        Me.Name = "Page"
        Me.Text = ""
        Me.TitlePanelVisible = True
        Me.Controls.SetChildIndex(Me.tabProperty, 0)
        Me.tabProperty.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.grpPageSettings.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.tabNotes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace

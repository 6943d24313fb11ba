Namespace Properties.A717
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TxSet
    Inherits Base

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents tabProperty As System.Windows.Forms.TabControl
	Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents lblNumber As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents chkActive As System.Windows.Forms.CheckBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents btnReset As System.Windows.Forms.Button
	Friend WithEvents tabNotes As System.Windows.Forms.TabPage
	Friend WithEvents ctlNotes As Properties.Notes
	Friend WithEvents grpSetParameters As System.Windows.Forms.GroupBox
	Friend WithEvents txtAmplitude As System.Windows.Forms.TextBox
	Friend WithEvents cboWordRate As System.Windows.Forms.ComboBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents imlIcon As System.Windows.Forms.ImageList
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TxSet))
		Me.tabProperty = New System.Windows.Forms.TabControl
		Me.tabGeneral = New System.Windows.Forms.TabPage
		Me.grpSetParameters = New System.Windows.Forms.GroupBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.txtAmplitude = New System.Windows.Forms.TextBox
		Me.btnReset = New System.Windows.Forms.Button
		Me.cboWordRate = New System.Windows.Forms.ComboBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.chkActive = New System.Windows.Forms.CheckBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.lblNumber = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.tabNotes = New System.Windows.Forms.TabPage
		Me.ctlNotes = New Properties.Notes
		Me.imlIcon = New System.Windows.Forms.ImageList(Me.components)
		Me.tabProperty.SuspendLayout()
		Me.tabGeneral.SuspendLayout()
		Me.grpSetParameters.SuspendLayout()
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
		Me.tabGeneral.Controls.Add(Me.grpSetParameters)
		Me.tabGeneral.Controls.Add(Me.lblNumber)
		Me.tabGeneral.Controls.Add(Me.Label1)
		Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
		Me.tabGeneral.Name = "tabGeneral"
		Me.tabGeneral.Size = New System.Drawing.Size(336, 328)
		Me.tabGeneral.TabIndex = 0
		Me.tabGeneral.Text = "General"
		'
		'grpSetParameters
		'
		Me.grpSetParameters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.grpSetParameters.Controls.Add(Me.Label7)
		Me.grpSetParameters.Controls.Add(Me.txtAmplitude)
		Me.grpSetParameters.Controls.Add(Me.btnReset)
		Me.grpSetParameters.Controls.Add(Me.cboWordRate)
		Me.grpSetParameters.Controls.Add(Me.Label9)
		Me.grpSetParameters.Controls.Add(Me.Label8)
		Me.grpSetParameters.Controls.Add(Me.chkActive)
		Me.grpSetParameters.Controls.Add(Me.Label2)
		Me.grpSetParameters.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.grpSetParameters.Location = New System.Drawing.Point(16, 72)
		Me.grpSetParameters.Name = "grpSetParameters"
		Me.grpSetParameters.Size = New System.Drawing.Size(304, 240)
		Me.grpSetParameters.TabIndex = 1
		Me.grpSetParameters.TabStop = False
		Me.grpSetParameters.Text = "Set Parameters"
		'
		'Label7
		'
		Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label7.Location = New System.Drawing.Point(188, 27)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(11, 16)
		Me.Label7.TabIndex = 15
		Me.Label7.Text = "%"
		'
		'txtAmplitude
		'
		Me.txtAmplitude.Location = New System.Drawing.Point(152, 24)
		Me.txtAmplitude.MaxLength = 3
		Me.txtAmplitude.Name = "txtAmplitude"
		Me.txtAmplitude.Size = New System.Drawing.Size(32, 20)
		Me.txtAmplitude.TabIndex = 0
		Me.txtAmplitude.Text = ""
		'
		'btnReset
		'
		Me.btnReset.BackColor = System.Drawing.SystemColors.Control
		Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnReset.Location = New System.Drawing.Point(216, 208)
		Me.btnReset.Name = "btnReset"
		Me.btnReset.TabIndex = 3
		Me.btnReset.Text = "Reset"
		'
		'cboWordRate
		'
		Me.cboWordRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboWordRate.Items.AddRange(New Object() {"External Clock", "32 wps", "64 wps", "96 wps", "128 wps", "192 wps", "256 wps", "384 wps", "512 wps", "768 wps", "1024 wps", "1536 wps", "2048 wps", "3072 wps", "4096 wps"})
		Me.cboWordRate.Location = New System.Drawing.Point(152, 48)
		Me.cboWordRate.Name = "cboWordRate"
		Me.cboWordRate.Size = New System.Drawing.Size(96, 21)
		Me.cboWordRate.TabIndex = 1
		'
		'Label9
		'
		Me.Label9.Location = New System.Drawing.Point(64, 51)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(80, 16)
		Me.Label9.TabIndex = 6
		Me.Label9.Text = "Word Rate:"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label8
		'
		Me.Label8.Location = New System.Drawing.Point(64, 27)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(80, 16)
		Me.Label8.TabIndex = 3
		Me.Label8.Text = "Amplitude:"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'chkActive
		'
		Me.chkActive.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkActive.Location = New System.Drawing.Point(16, 208)
		Me.chkActive.Name = "chkActive"
		Me.chkActive.Size = New System.Drawing.Size(16, 24)
		Me.chkActive.TabIndex = 2
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(32, 211)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(80, 16)
		Me.Label2.TabIndex = 6
		Me.Label2.Text = "Active Set"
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
		Me.Label1.Location = New System.Drawing.Point(48, 48)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(42, 16)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Set No:"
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
		'TxSet
		'
		Me.ApplyButtonVisible = True
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(362, 400)
		Me.Controls.Add(Me.tabProperty)
		Me.Name = "TxSet"
		Me.Text = ""
		Me.TitlePanelVisible = True
		Me.Controls.SetChildIndex(Me.tabProperty, 0)
		Me.tabProperty.ResumeLayout(False)
		Me.tabGeneral.ResumeLayout(False)
		Me.grpSetParameters.ResumeLayout(False)
		Me.tabNotes.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
End Namespace

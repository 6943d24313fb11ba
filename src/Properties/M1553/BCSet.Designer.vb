Namespace Properties.M1553

    Partial Class BCSet
        Inherits Zeus_UI_Comp.Properties.Base

        Friend WithEvents tabProperty As System.Windows.Forms.TabControl
        Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents lblNumber As System.Windows.Forms.Label
        Friend WithEvents lblPeriod As System.Windows.Forms.Label
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents lblMajorCycleLength As System.Windows.Forms.Label
        Friend WithEvents lblNoMinorCycles As System.Windows.Forms.Label
        Friend WithEvents lblPeriodUnit As System.Windows.Forms.Label
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents chkActive As System.Windows.Forms.CheckBox
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents txtNoMinorCycles As System.Windows.Forms.TextBox
        Friend WithEvents txtPeriod As System.Windows.Forms.TextBox
        Friend WithEvents btnReset As System.Windows.Forms.Button
        Friend WithEvents txtIntermessageGap As System.Windows.Forms.TextBox
        Friend WithEvents grpTimingSetup As System.Windows.Forms.GroupBox
        Friend WithEvents grpSetParameters As System.Windows.Forms.GroupBox
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents tabNotes As System.Windows.Forms.TabPage
        Friend WithEvents ctlNotes As Zeus_UI_Comp.Properties.Notes
        Friend WithEvents imlIcon As System.Windows.Forms.ImageList

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'Form overrides dispose to clean up the component list.
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso Not (components Is Nothing) Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Zeus_UI_Comp.Properties.M1553.BCSet))
            Me.tabProperty = New System.Windows.Forms.TabControl
            Me.tabGeneral = New System.Windows.Forms.TabPage
            Me.grpTimingSetup = New System.Windows.Forms.GroupBox
            Me.txtNoMinorCycles = New System.Windows.Forms.TextBox
            Me.lblPeriod = New System.Windows.Forms.Label
            Me.Label4 = New System.Windows.Forms.Label
            Me.Label5 = New System.Windows.Forms.Label
            Me.lblMajorCycleLength = New System.Windows.Forms.Label
            Me.lblNoMinorCycles = New System.Windows.Forms.Label
            Me.lblPeriodUnit = New System.Windows.Forms.Label
            Me.txtPeriod = New System.Windows.Forms.TextBox
            Me.grpSetParameters = New System.Windows.Forms.GroupBox
            Me.txtIntermessageGap = New System.Windows.Forms.TextBox
            Me.btnReset = New System.Windows.Forms.Button
            Me.Label8 = New System.Windows.Forms.Label
            Me.chkActive = New System.Windows.Forms.CheckBox
            Me.Label2 = New System.Windows.Forms.Label
            Me.Label3 = New System.Windows.Forms.Label
            Me.lblNumber = New System.Windows.Forms.Label
            Me.Label1 = New System.Windows.Forms.Label
            Me.tabNotes = New System.Windows.Forms.TabPage
            Me.ctlNotes = New Zeus_UI_Comp.Properties.Notes
            Me.imlIcon = New System.Windows.Forms.ImageList(Me.components)
            Me.tabProperty.SuspendLayout()
            Me.tabGeneral.SuspendLayout()
            Me.grpTimingSetup.SuspendLayout()
            Me.grpSetParameters.SuspendLayout()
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
            Me.tabGeneral.Controls.Add(Me.grpTimingSetup)
            Me.tabGeneral.Controls.Add(Me.grpSetParameters)
            Me.tabGeneral.Controls.Add(Me.lblNumber)
            Me.tabGeneral.Controls.Add(Me.Label1)
            Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
            Me.tabGeneral.Name = "tabGeneral"
            Me.tabGeneral.Size = New System.Drawing.Size(336, 328)
            Me.tabGeneral.TabIndex = 0
            Me.tabGeneral.Text = "General"
            '
            'grpTimingSetup
            '
            Me.grpTimingSetup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.grpTimingSetup.Controls.Add(Me.txtNoMinorCycles)
            Me.grpTimingSetup.Controls.Add(Me.lblPeriod)
            Me.grpTimingSetup.Controls.Add(Me.Label4)
            Me.grpTimingSetup.Controls.Add(Me.Label5)
            Me.grpTimingSetup.Controls.Add(Me.lblMajorCycleLength)
            Me.grpTimingSetup.Controls.Add(Me.lblNoMinorCycles)
            Me.grpTimingSetup.Controls.Add(Me.lblPeriodUnit)
            Me.grpTimingSetup.Controls.Add(Me.txtPeriod)
            Me.grpTimingSetup.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.grpTimingSetup.Location = New System.Drawing.Point(16, 72)
            Me.grpTimingSetup.Name = "grpTimingSetup"
            Me.grpTimingSetup.Size = New System.Drawing.Size(304, 96)
            Me.grpTimingSetup.TabIndex = 0
            Me.grpTimingSetup.TabStop = False
            Me.grpTimingSetup.Text = "Timing Setup"
            '
            'txtNoMinorCycles
            '
            Me.txtNoMinorCycles.Location = New System.Drawing.Point(152, 40)
            Me.txtNoMinorCycles.MaxLength = 2
            Me.txtNoMinorCycles.Name = "txtNoMinorCycles"
            Me.txtNoMinorCycles.Size = New System.Drawing.Size(24, 20)
            Me.txtNoMinorCycles.TabIndex = 1
            Me.txtNoMinorCycles.Text = ""
            '
            'lblPeriod
            '
            Me.lblPeriod.Location = New System.Drawing.Point(16, 20)
            Me.lblPeriod.Name = "lblPeriod"
            Me.lblPeriod.Size = New System.Drawing.Size(128, 16)
            Me.lblPeriod.TabIndex = 3
            Me.lblPeriod.Text = "Minor Cycle Period:"
            Me.lblPeriod.TextAlign = System.Drawing.ContentAlignment.TopRight
            '
            'Label4
            '
            Me.Label4.Location = New System.Drawing.Point(8, 44)
            Me.Label4.Name = "Label4"
            Me.Label4.Size = New System.Drawing.Size(136, 16)
            Me.Label4.TabIndex = 3
            Me.Label4.Text = "Number of Minor Cycles:"
            Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
            '
            'Label5
            '
            Me.Label5.Location = New System.Drawing.Point(32, 69)
            Me.Label5.Name = "Label5"
            Me.Label5.Size = New System.Drawing.Size(112, 16)
            Me.Label5.TabIndex = 3
            Me.Label5.Text = "Major Cycle Length:"
            Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
            '
            'lblMajorCycleLength
            '
            Me.lblMajorCycleLength.Location = New System.Drawing.Point(152, 69)
            Me.lblMajorCycleLength.Name = "lblMajorCycleLength"
            Me.lblMajorCycleLength.Size = New System.Drawing.Size(112, 16)
            Me.lblMajorCycleLength.TabIndex = 3
            Me.lblMajorCycleLength.Text = "100"
            '
            'lblNoMinorCycles
            '
            Me.lblNoMinorCycles.Location = New System.Drawing.Point(152, 44)
            Me.lblNoMinorCycles.Name = "lblNoMinorCycles"
            Me.lblNoMinorCycles.Size = New System.Drawing.Size(112, 16)
            Me.lblNoMinorCycles.TabIndex = 3
            Me.lblNoMinorCycles.Text = "?"
            '
            'lblPeriodUnit
            '
            Me.lblPeriodUnit.Location = New System.Drawing.Point(200, 20)
            Me.lblPeriodUnit.Name = "lblPeriodUnit"
            Me.lblPeriodUnit.Size = New System.Drawing.Size(32, 16)
            Me.lblPeriodUnit.TabIndex = 3
            Me.lblPeriodUnit.Text = "ms"
            '
            'txtPeriod
            '
            Me.txtPeriod.Location = New System.Drawing.Point(152, 16)
            Me.txtPeriod.MaxLength = 10
            Me.txtPeriod.Name = "txtPeriod"
            Me.txtPeriod.Size = New System.Drawing.Size(48, 20)
            Me.txtPeriod.TabIndex = 0
            Me.txtPeriod.Text = ""
            '
            'grpSetParameters
            '
            Me.grpSetParameters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.grpSetParameters.Controls.Add(Me.txtIntermessageGap)
            Me.grpSetParameters.Controls.Add(Me.btnReset)
            Me.grpSetParameters.Controls.Add(Me.Label8)
            Me.grpSetParameters.Controls.Add(Me.chkActive)
            Me.grpSetParameters.Controls.Add(Me.Label2)
            Me.grpSetParameters.Controls.Add(Me.Label3)
            Me.grpSetParameters.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.grpSetParameters.Location = New System.Drawing.Point(16, 176)
            Me.grpSetParameters.Name = "grpSetParameters"
            Me.grpSetParameters.Size = New System.Drawing.Size(304, 136)
            Me.grpSetParameters.TabIndex = 1
            Me.grpSetParameters.TabStop = False
            Me.grpSetParameters.Text = "Set Parameters"
            '
            'txtIntermessageGap
            '
            Me.txtIntermessageGap.Location = New System.Drawing.Point(152, 24)
            Me.txtIntermessageGap.MaxLength = 3
            Me.txtIntermessageGap.Name = "txtIntermessageGap"
            Me.txtIntermessageGap.Size = New System.Drawing.Size(24, 20)
            Me.txtIntermessageGap.TabIndex = 0
            Me.txtIntermessageGap.Text = ""
            '
            'btnReset
            '
            Me.btnReset.BackColor = System.Drawing.SystemColors.Control
            Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.btnReset.Location = New System.Drawing.Point(216, 104)
            Me.btnReset.Name = "btnReset"
            Me.btnReset.TabIndex = 2
            Me.btnReset.Text = "Reset"
            '
            'Label8
            '
            Me.Label8.Location = New System.Drawing.Point(24, 27)
            Me.Label8.Name = "Label8"
            Me.Label8.Size = New System.Drawing.Size(120, 16)
            Me.Label8.TabIndex = 3
            Me.Label8.Text = "Intermessage Gap:"
            Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
            '
            'chkActive
            '
            Me.chkActive.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.chkActive.Location = New System.Drawing.Point(16, 104)
            Me.chkActive.Name = "chkActive"
            Me.chkActive.Size = New System.Drawing.Size(16, 24)
            Me.chkActive.TabIndex = 1
            '
            'Label2
            '
            Me.Label2.Location = New System.Drawing.Point(32, 108)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(80, 16)
            Me.Label2.TabIndex = 6
            Me.Label2.Text = "Active Set"
            '
            'Label3
            '
            Me.Label3.Location = New System.Drawing.Point(178, 26)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(32, 16)
            Me.Label3.TabIndex = 3
            Me.Label3.Text = "uS"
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
            'BCSet
            '
            Me.ApplyButtonVisible = True
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.ClientSize = New System.Drawing.Size(362, 400)
            Me.Controls.Add(Me.tabProperty)
            Me.Name = "BCSet"
            Me.Text = ""
            Me.TitlePanelVisible = True
            Me.Controls.SetChildIndex(Me.tabProperty, 0)
            Me.tabProperty.ResumeLayout(False)
            Me.tabGeneral.ResumeLayout(False)
            Me.grpTimingSetup.ResumeLayout(False)
            Me.grpSetParameters.ResumeLayout(False)
            Me.tabNotes.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub

    End Class

End Namespace

Imports System.Windows.Forms

Namespace Properties.M1553
Partial Class BCSequenceItem
#Region " Windows Form Designer generated code "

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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents grpDataItemValues As System.Windows.Forms.GroupBox
    Friend WithEvents lstDropDown As System.Windows.Forms.ListBox
    Friend WithEvents btnDropDown As System.Windows.Forms.Button
    Friend WithEvents grdTransmitValues As Ex_DataGrid
    Friend WithEvents optDataItems As System.Windows.Forms.RadioButton
    Friend WithEvents optRawWords As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblMinorCycle As System.Windows.Forms.Label
    Friend WithEvents grpMessageProperties As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents optBusA As System.Windows.Forms.RadioButton
    Friend WithEvents cboSourceRT As System.Windows.Forms.ComboBox
    Friend WithEvents cboSourceMsg As System.Windows.Forms.ComboBox
    Friend WithEvents cboDestinationRT As System.Windows.Forms.ComboBox
    Friend WithEvents cboWordCount As System.Windows.Forms.ComboBox
    Friend WithEvents cboDestinationMsg As System.Windows.Forms.ComboBox
    Friend WithEvents optBusB As System.Windows.Forms.RadioButton
    Friend WithEvents imlIcon As System.Windows.Forms.ImageList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BCSequenceItem))
        Me.tabProperty = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.grpMessageProperties = New System.Windows.Forms.GroupBox
        Me.optBusA = New System.Windows.Forms.RadioButton
        Me.cboSourceRT = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboSourceMsg = New System.Windows.Forms.ComboBox
        Me.cboDestinationRT = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboWordCount = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboDestinationMsg = New System.Windows.Forms.ComboBox
        Me.optBusB = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblMinorCycle = New System.Windows.Forms.Label
        Me.grpDataItemValues = New System.Windows.Forms.GroupBox
        Me.optDataItems = New System.Windows.Forms.RadioButton
        Me.btnDropDown = New System.Windows.Forms.Button
        Me.grdTransmitValues = New Ex_DataGrid
        Me.optRawWords = New System.Windows.Forms.RadioButton
        Me.lblNumber = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstDropDown = New System.Windows.Forms.ListBox
        Me.imlIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.tabProperty.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.grpMessageProperties.SuspendLayout()
        Me.grpDataItemValues.SuspendLayout()
        CType(Me.grdTransmitValues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabProperty
        '
        Me.tabProperty.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.tabGeneral.Controls.Add(Me.grpMessageProperties)
        Me.tabGeneral.Controls.Add(Me.Label2)
        Me.tabGeneral.Controls.Add(Me.lblMinorCycle)
        Me.tabGeneral.Controls.Add(Me.grpDataItemValues)
        Me.tabGeneral.Controls.Add(Me.lblNumber)
        Me.tabGeneral.Controls.Add(Me.Label1)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Size = New System.Drawing.Size(336, 328)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
        '
        'grpMessageProperties
        '
        Me.grpMessageProperties.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMessageProperties.Controls.Add(Me.optBusA)
        Me.grpMessageProperties.Controls.Add(Me.cboSourceRT)
        Me.grpMessageProperties.Controls.Add(Me.Label6)
        Me.grpMessageProperties.Controls.Add(Me.cboSourceMsg)
        Me.grpMessageProperties.Controls.Add(Me.cboDestinationRT)
        Me.grpMessageProperties.Controls.Add(Me.Label10)
        Me.grpMessageProperties.Controls.Add(Me.Label4)
        Me.grpMessageProperties.Controls.Add(Me.cboWordCount)
        Me.grpMessageProperties.Controls.Add(Me.Label5)
        Me.grpMessageProperties.Controls.Add(Me.Label7)
        Me.grpMessageProperties.Controls.Add(Me.cboDestinationMsg)
        Me.grpMessageProperties.Controls.Add(Me.optBusB)
        Me.grpMessageProperties.Controls.Add(Me.Label3)
        Me.grpMessageProperties.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpMessageProperties.Location = New System.Drawing.Point(16, 72)
        Me.grpMessageProperties.Name = "grpMessageProperties"
        Me.grpMessageProperties.Size = New System.Drawing.Size(304, 104)
        Me.grpMessageProperties.TabIndex = 0
        Me.grpMessageProperties.TabStop = False
        Me.grpMessageProperties.Text = "Message Properties"
        '
        'optBusA
        '
        Me.optBusA.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optBusA.Location = New System.Drawing.Point(88, 72)
        Me.optBusA.Name = "optBusA"
        Me.optBusA.Size = New System.Drawing.Size(32, 24)
        Me.optBusA.TabIndex = 4
        Me.optBusA.Text = "A"
        '
        'cboSourceRT
        '
        Me.cboSourceRT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSourceRT.DropDownWidth = 120
        Me.cboSourceRT.Location = New System.Drawing.Point(88, 24)
        Me.cboSourceRT.MaxDropDownItems = 16
        Me.cboSourceRT.Name = "cboSourceRT"
        Me.cboSourceRT.Size = New System.Drawing.Size(128, 21)
        Me.cboSourceRT.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Source:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboSourceMsg
        '
        Me.cboSourceMsg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSourceMsg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSourceMsg.DropDownWidth = 150
        Me.cboSourceMsg.Location = New System.Drawing.Point(248, 24)
        Me.cboSourceMsg.MaxDropDownItems = 16
        Me.cboSourceMsg.Name = "cboSourceMsg"
        Me.cboSourceMsg.Size = New System.Drawing.Size(40, 21)
        Me.cboSourceMsg.TabIndex = 1
        Me.cboSourceMsg.Visible = False
        '
        'cboDestinationRT
        '
        Me.cboDestinationRT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestinationRT.DropDownWidth = 120
        Me.cboDestinationRT.Enabled = False
        Me.cboDestinationRT.Items.AddRange(New Object() {"00", "01", "10", "11", "Not Specified"})
        Me.cboDestinationRT.Location = New System.Drawing.Point(88, 48)
        Me.cboDestinationRT.MaxDropDownItems = 16
        Me.cboDestinationRT.Name = "cboDestinationRT"
        Me.cboDestinationRT.Size = New System.Drawing.Size(128, 21)
        Me.cboDestinationRT.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 53)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 16)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Destination:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(174, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Word Count:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label4.Visible = False
        '
        'cboWordCount
        '
        Me.cboWordCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboWordCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWordCount.DropDownWidth = 150
        Me.cboWordCount.Location = New System.Drawing.Point(248, 72)
        Me.cboWordCount.MaxDropDownItems = 12
        Me.cboWordCount.Name = "cboWordCount"
        Me.cboWordCount.Size = New System.Drawing.Size(40, 21)
        Me.cboWordCount.TabIndex = 6
        Me.cboWordCount.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(219, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "SA:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label5.Visible = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(219, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "SA:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label7.Visible = False
        '
        'cboDestinationMsg
        '
        Me.cboDestinationMsg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDestinationMsg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestinationMsg.DropDownWidth = 150
        Me.cboDestinationMsg.Location = New System.Drawing.Point(248, 48)
        Me.cboDestinationMsg.MaxDropDownItems = 16
        Me.cboDestinationMsg.Name = "cboDestinationMsg"
        Me.cboDestinationMsg.Size = New System.Drawing.Size(40, 21)
        Me.cboDestinationMsg.TabIndex = 3
        Me.cboDestinationMsg.Visible = False
        '
        'optBusB
        '
        Me.optBusB.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optBusB.Location = New System.Drawing.Point(128, 72)
        Me.optBusB.Name = "optBusB"
        Me.optBusB.Size = New System.Drawing.Size(32, 24)
        Me.optBusB.TabIndex = 5
        Me.optBusB.Text = "B"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(46, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Bus:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(144, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Minor Cycle:"
        '
        'lblMinorCycle
        '
        Me.lblMinorCycle.AutoSize = True
        Me.lblMinorCycle.Location = New System.Drawing.Point(208, 48)
        Me.lblMinorCycle.Name = "lblMinorCycle"
        Me.lblMinorCycle.Size = New System.Drawing.Size(10, 16)
        Me.lblMinorCycle.TabIndex = 5
        Me.lblMinorCycle.Text = "?"
        '
        'grpDataItemValues
        '
        Me.grpDataItemValues.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDataItemValues.Controls.Add(Me.optDataItems)
        Me.grpDataItemValues.Controls.Add(Me.btnDropDown)
        Me.grpDataItemValues.Controls.Add(Me.grdTransmitValues)
        Me.grpDataItemValues.Controls.Add(Me.optRawWords)
        Me.grpDataItemValues.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpDataItemValues.Location = New System.Drawing.Point(16, 184)
        Me.grpDataItemValues.Name = "grpDataItemValues"
        Me.grpDataItemValues.Size = New System.Drawing.Size(304, 128)
        Me.grpDataItemValues.TabIndex = 1
        Me.grpDataItemValues.TabStop = False
        Me.grpDataItemValues.Text = "Message Data"
        Me.grpDataItemValues.Visible = False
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
        Me.grdTransmitValues.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdTransmitValues.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdTransmitValues.CaptionVisible = False
        Me.grdTransmitValues.DataMember = ""
        Me.grdTransmitValues.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdTransmitValues.Location = New System.Drawing.Point(16, 40)
        Me.grdTransmitValues.Name = "grdTransmitValues"
        Me.grdTransmitValues.ParentRowsVisible = False
        Me.grdTransmitValues.RowHeadersVisible = False
        Me.grdTransmitValues.Size = New System.Drawing.Size(272, 72)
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
        Me.Label1.Text = "Sequence No:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        'BCSequenceItem
        '
        Me.ApplyButtonVisible = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(362, 400)
        Me.Controls.Add(Me.lstDropDown)
        Me.Controls.Add(Me.tabProperty)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MinimumSize = New System.Drawing.Size(370, 434)
        Me.Name = "BCSequenceItem"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = ""
        Me.TitlePanelVisible = True
        Me.Controls.SetChildIndex(Me.tabProperty, 0)
        Me.Controls.SetChildIndex(Me.lstDropDown, 0)
        Me.tabProperty.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.grpMessageProperties.ResumeLayout(False)
        Me.grpDataItemValues.ResumeLayout(False)
        CType(Me.grdTransmitValues, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
End Namespace

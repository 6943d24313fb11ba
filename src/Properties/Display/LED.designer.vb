Namespace Properties.Display
Partial Class LED
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpPanelProperties = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.picBezelColour = New System.Windows.Forms.PictureBox
        Me.cboBezelStyle = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtBezelThickness = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkBlinkonActive = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboStyle = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.picActiveColour = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.picInactiveColour = New System.Windows.Forms.PictureBox
        Me.grpPanelProperties.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPanelProperties
        '
        Me.grpPanelProperties.Controls.Add(Me.Label8)
        Me.grpPanelProperties.Controls.Add(Me.Label16)
        Me.grpPanelProperties.Controls.Add(Me.picBezelColour)
        Me.grpPanelProperties.Controls.Add(Me.cboBezelStyle)
        Me.grpPanelProperties.Controls.Add(Me.Label3)
        Me.grpPanelProperties.Controls.Add(Me.txtBezelThickness)
        Me.grpPanelProperties.Controls.Add(Me.Label2)
        Me.grpPanelProperties.Controls.Add(Me.chkBlinkonActive)
        Me.grpPanelProperties.Controls.Add(Me.Label5)
        Me.grpPanelProperties.Controls.Add(Me.cboStyle)
        Me.grpPanelProperties.Controls.Add(Me.Label7)
        Me.grpPanelProperties.Controls.Add(Me.picActiveColour)
        Me.grpPanelProperties.Controls.Add(Me.Label1)
        Me.grpPanelProperties.Controls.Add(Me.Label4)
        Me.grpPanelProperties.Controls.Add(Me.picInactiveColour)
        Me.grpPanelProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpPanelProperties.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpPanelProperties.Location = New System.Drawing.Point(0, 0)
        Me.grpPanelProperties.Name = "grpPanelProperties"
        Me.grpPanelProperties.Size = New System.Drawing.Size(304, 320)
        Me.grpPanelProperties.TabIndex = 8
        Me.grpPanelProperties.TabStop = False
        Me.grpPanelProperties.Text = "LED Properties"
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Location = New System.Drawing.Point(16, 280)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(280, 32)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "A data source value of zero denotes an 'Inactive' LED, whereas an 'Active' LED is" & _
            " any non-zero value."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label16.Location = New System.Drawing.Point(32, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 16)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Bezel Colour:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picBezelColour
        '
        Me.picBezelColour.BackColor = System.Drawing.Color.White
        Me.picBezelColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picBezelColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBezelColour.Location = New System.Drawing.Point(104, 24)
        Me.picBezelColour.Name = "picBezelColour"
        Me.picBezelColour.Size = New System.Drawing.Size(21, 20)
        Me.picBezelColour.TabIndex = 31
        Me.picBezelColour.TabStop = False
        Me.picBezelColour.Tag = ""
        '
        'cboBezelStyle
        '
        Me.cboBezelStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBezelStyle.Items.AddRange(New Object() {"None", "Raised", "Sunken"})
        Me.cboBezelStyle.Location = New System.Drawing.Point(104, 48)
        Me.cboBezelStyle.Name = "cboBezelStyle"
        Me.cboBezelStyle.Size = New System.Drawing.Size(120, 21)
        Me.cboBezelStyle.TabIndex = 28
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(16, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Bezel Style:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBezelThickness
        '
        Me.txtBezelThickness.Location = New System.Drawing.Point(104, 72)
        Me.txtBezelThickness.Name = "txtBezelThickness"
        Me.txtBezelThickness.Size = New System.Drawing.Size(40, 20)
        Me.txtBezelThickness.TabIndex = 32
        Me.txtBezelThickness.TabStop = False
        Me.txtBezelThickness.Text = ""
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(8, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Bezel Thickness:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkBlinkonActive
        '
        Me.chkBlinkonActive.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBlinkonActive.Location = New System.Drawing.Point(104, 192)
        Me.chkBlinkonActive.Name = "chkBlinkonActive"
        Me.chkBlinkonActive.Size = New System.Drawing.Size(16, 24)
        Me.chkBlinkonActive.TabIndex = 35
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(8, 196)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Blink on Active:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboStyle
        '
        Me.cboStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStyle.Items.AddRange(New Object() {"Rectangle", "Ellipse", "Diamond"})
        Me.cboStyle.Location = New System.Drawing.Point(104, 104)
        Me.cboStyle.Name = "cboStyle"
        Me.cboStyle.Size = New System.Drawing.Size(120, 21)
        Me.cboStyle.TabIndex = 28
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(16, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "LED Style:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picActiveColour
        '
        Me.picActiveColour.BackColor = System.Drawing.Color.White
        Me.picActiveColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picActiveColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picActiveColour.Location = New System.Drawing.Point(104, 136)
        Me.picActiveColour.Name = "picActiveColour"
        Me.picActiveColour.Size = New System.Drawing.Size(21, 20)
        Me.picActiveColour.TabIndex = 31
        Me.picActiveColour.TabStop = False
        Me.picActiveColour.Tag = ""
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(8, 140)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Active Colour:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(8, 164)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Inactive Colour:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picInactiveColour
        '
        Me.picInactiveColour.BackColor = System.Drawing.Color.White
        Me.picInactiveColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picInactiveColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picInactiveColour.Location = New System.Drawing.Point(104, 160)
        Me.picInactiveColour.Name = "picInactiveColour"
        Me.picInactiveColour.Size = New System.Drawing.Size(21, 20)
        Me.picInactiveColour.TabIndex = 31
        Me.picInactiveColour.TabStop = False
        Me.picInactiveColour.Tag = ""
        '
        'LED
        '
        Me.Controls.Add(Me.grpPanelProperties)
        Me.Name = "LED"
        Me.Size = New System.Drawing.Size(304, 320)
        Me.grpPanelProperties.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpPanelProperties As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents picBezelColour As System.Windows.Forms.PictureBox
    Friend WithEvents cboBezelStyle As System.Windows.Forms.ComboBox
    Friend WithEvents txtBezelThickness As System.Windows.Forms.TextBox
    Friend WithEvents chkBlinkonActive As System.Windows.Forms.CheckBox
    Friend WithEvents cboStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents picActiveColour As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents picInactiveColour As System.Windows.Forms.PictureBox

End Class
End Namespace

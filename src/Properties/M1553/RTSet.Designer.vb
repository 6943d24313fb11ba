Namespace Properties.M1553
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RTSet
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RTSet))
        Me.tabProperty = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkActive = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblNumber = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tabNotes = New System.Windows.Forms.TabPage
        Me.ctlNotes = New Zeus_UI_Comp.Properties.Notes
        Me.imlIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.tabProperty.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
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
        Me.tabGeneral.Controls.Add(Me.GroupBox2)
        Me.tabGeneral.Controls.Add(Me.lblNumber)
        Me.tabGeneral.Controls.Add(Me.Label1)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Size = New System.Drawing.Size(336, 328)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.chkActive)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(16, 72)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(304, 240)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Set Parameters"
        '
        'chkActive
        '
        Me.chkActive.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkActive.Location = New System.Drawing.Point(16, 208)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(16, 24)
        Me.chkActive.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(32, 212)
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
        'RTSet
        '
        Me.ApplyButtonVisible = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(362, 400)
        Me.Controls.Add(Me.tabProperty)
        Me.Name = "RTSet"
        Me.Text = ""
        Me.TitlePanelVisible = True
        Me.Controls.SetChildIndex(Me.tabProperty, 0)
        Me.tabProperty.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.tabNotes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabProperty As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Friend WithEvents ctlNotes As Zeus_UI_Comp.Properties.Notes
    Friend WithEvents imlIcon As System.Windows.Forms.ImageList
End Class
End Namespace

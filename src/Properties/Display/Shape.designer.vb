Namespace Properties.Display
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Shape
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grpPanelProperties As System.Windows.Forms.GroupBox
    Friend WithEvents cboShapeType As System.Windows.Forms.ComboBox
    Friend WithEvents txtLineThickness As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents picFillColour As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpPanelProperties = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.picFillColour = New System.Windows.Forms.PictureBox
        Me.txtLineThickness = New System.Windows.Forms.TextBox
        Me.cboShapeType = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.grpPanelProperties.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPanelProperties
        '
        Me.grpPanelProperties.Controls.Add(Me.Label16)
        Me.grpPanelProperties.Controls.Add(Me.picFillColour)
        Me.grpPanelProperties.Controls.Add(Me.txtLineThickness)
        Me.grpPanelProperties.Controls.Add(Me.cboShapeType)
        Me.grpPanelProperties.Controls.Add(Me.Label3)
        Me.grpPanelProperties.Controls.Add(Me.Label6)
        Me.grpPanelProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpPanelProperties.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpPanelProperties.Location = New System.Drawing.Point(0, 0)
        Me.grpPanelProperties.Name = "grpPanelProperties"
        Me.grpPanelProperties.Size = New System.Drawing.Size(304, 320)
        Me.grpPanelProperties.TabIndex = 8
        Me.grpPanelProperties.TabStop = False
        Me.grpPanelProperties.Text = "Shape Properties"
        '
        'Label16
        '
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label16.Location = New System.Drawing.Point(32, 75)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 16)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Fill Colour:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picFillColour
        '
        Me.picFillColour.BackColor = System.Drawing.Color.White
        Me.picFillColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picFillColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picFillColour.Location = New System.Drawing.Point(104, 72)
        Me.picFillColour.Name = "picFillColour"
        Me.picFillColour.Size = New System.Drawing.Size(21, 20)
        Me.picFillColour.TabIndex = 31
        Me.picFillColour.TabStop = False
        Me.picFillColour.Tag = ""
        '
        'txtLineThickness
        '
        Me.txtLineThickness.Location = New System.Drawing.Point(104, 48)
        Me.txtLineThickness.MaxLength = 2
        Me.txtLineThickness.Name = "txtLineThickness"
        Me.txtLineThickness.Size = New System.Drawing.Size(32, 20)
        Me.txtLineThickness.TabIndex = 29
        Me.txtLineThickness.Text = ""
        '
        'cboShapeType
        '
        Me.cboShapeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShapeType.Items.AddRange(New Object() {"Circle", "Rounded Rectangle", "Horizontal Line", "Vertical Line", "Free Line"})
        Me.cboShapeType.Location = New System.Drawing.Point(104, 24)
        Me.cboShapeType.Name = "cboShapeType"
        Me.cboShapeType.Size = New System.Drawing.Size(120, 21)
        Me.cboShapeType.TabIndex = 28
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(16, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Shape Type:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(16, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Line Thickness:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Shape
        '
        Me.Controls.Add(Me.grpPanelProperties)
        Me.Name = "Shape"
        Me.Size = New System.Drawing.Size(304, 320)
        Me.grpPanelProperties.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace

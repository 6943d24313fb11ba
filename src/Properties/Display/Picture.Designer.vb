Namespace Properties.Display
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Picture
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grpPanelProperties As System.Windows.Forms.GroupBox
    Friend WithEvents txtImage As System.Windows.Forms.TextBox
    Friend WithEvents btnImage As System.Windows.Forms.Button
    Friend WithEvents cboSizeMode As System.Windows.Forms.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpPanelProperties = New System.Windows.Forms.GroupBox()
        Me.txtImage = New System.Windows.Forms.TextBox()
        Me.btnImage = New System.Windows.Forms.Button()
        Me.cboSizeMode = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grpPanelProperties.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPanelProperties
        '
        Me.grpPanelProperties.Controls.Add(Me.txtImage)
        Me.grpPanelProperties.Controls.Add(Me.btnImage)
        Me.grpPanelProperties.Controls.Add(Me.cboSizeMode)
        Me.grpPanelProperties.Controls.Add(Me.Label3)
        Me.grpPanelProperties.Controls.Add(Me.Label6)
        Me.grpPanelProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpPanelProperties.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpPanelProperties.Location = New System.Drawing.Point(0, 0)
        Me.grpPanelProperties.Name = "grpPanelProperties"
        Me.grpPanelProperties.Size = New System.Drawing.Size(304, 320)
        Me.grpPanelProperties.TabIndex = 8
        Me.grpPanelProperties.TabStop = False
        Me.grpPanelProperties.Text = "Picture Properties"
        '
        'txtImage
        '
        Me.txtImage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImage.Location = New System.Drawing.Point(104, 24)
        Me.txtImage.Name = "txtImage"
        Me.txtImage.ReadOnly = True
        Me.txtImage.Size = New System.Drawing.Size(168, 20)
        Me.txtImage.TabIndex = 29
        Me.txtImage.TabStop = False
        Me.txtImage.Text = ""
        '
        'btnImage
        '
        Me.btnImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnImage.Location = New System.Drawing.Point(272, 24)
        Me.btnImage.Name = "btnImage"
        Me.btnImage.Size = New System.Drawing.Size(22, 20)
        Me.btnImage.TabIndex = 30
        Me.btnImage.Text = "..."
        '
        'cboSizeMode
        '
        Me.cboSizeMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSizeMode.Items.AddRange(New Object() {"Normal", "Stretch", "Center", "Auto Size", "Tile"})
        Me.cboSizeMode.Location = New System.Drawing.Point(104, 48)
        Me.cboSizeMode.Name = "cboSizeMode"
        Me.cboSizeMode.Size = New System.Drawing.Size(104, 21)
        Me.cboSizeMode.TabIndex = 28
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(16, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Image:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(16, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Size Mode:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Picture
        '
        Me.Controls.Add(Me.grpPanelProperties)
        Me.Name = "Picture"
        Me.Size = New System.Drawing.Size(304, 320)
        Me.grpPanelProperties.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace

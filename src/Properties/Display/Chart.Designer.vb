Namespace Properties.Display
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Chart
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
    Friend WithEvents grpPanelProperties As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents picGridColour As System.Windows.Forms.PictureBox
    Friend WithEvents cboGridStyle As System.Windows.Forms.ComboBox
    Friend WithEvents txtAxisFont As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnAxisFont As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkXAxisReverse As System.Windows.Forms.CheckBox
    Friend WithEvents txtXAxisSpan As System.Windows.Forms.TextBox
    Friend WithEvents chkRotate As System.Windows.Forms.CheckBox
    Friend WithEvents chkLegendVisible As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkMarkersVisible As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpPanelProperties = New System.Windows.Forms.GroupBox
        Me.chkXAxisReverse = New System.Windows.Forms.CheckBox
        Me.txtAxisFont = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnAxisFont = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.picGridColour = New System.Windows.Forms.PictureBox
        Me.cboGridStyle = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtXAxisSpan = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkRotate = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkLegendVisible = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkMarkersVisible = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.grpPanelProperties.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPanelProperties
        '
        Me.grpPanelProperties.Controls.Add(Me.chkXAxisReverse)
        Me.grpPanelProperties.Controls.Add(Me.txtAxisFont)
        Me.grpPanelProperties.Controls.Add(Me.Label15)
        Me.grpPanelProperties.Controls.Add(Me.btnAxisFont)
        Me.grpPanelProperties.Controls.Add(Me.Label16)
        Me.grpPanelProperties.Controls.Add(Me.picGridColour)
        Me.grpPanelProperties.Controls.Add(Me.cboGridStyle)
        Me.grpPanelProperties.Controls.Add(Me.Label3)
        Me.grpPanelProperties.Controls.Add(Me.txtXAxisSpan)
        Me.grpPanelProperties.Controls.Add(Me.Label1)
        Me.grpPanelProperties.Controls.Add(Me.Label2)
        Me.grpPanelProperties.Controls.Add(Me.chkRotate)
        Me.grpPanelProperties.Controls.Add(Me.Label4)
        Me.grpPanelProperties.Controls.Add(Me.chkLegendVisible)
        Me.grpPanelProperties.Controls.Add(Me.Label6)
        Me.grpPanelProperties.Controls.Add(Me.Label7)
        Me.grpPanelProperties.Controls.Add(Me.chkMarkersVisible)
        Me.grpPanelProperties.Controls.Add(Me.Label5)
        Me.grpPanelProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpPanelProperties.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpPanelProperties.Location = New System.Drawing.Point(0, 0)
        Me.grpPanelProperties.Name = "grpPanelProperties"
        Me.grpPanelProperties.Size = New System.Drawing.Size(304, 320)
        Me.grpPanelProperties.TabIndex = 8
        Me.grpPanelProperties.TabStop = False
        Me.grpPanelProperties.Text = "Chart Properties"
        '
        'chkXAxisReverse
        '
        Me.chkXAxisReverse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkXAxisReverse.Location = New System.Drawing.Point(104, 136)
        Me.chkXAxisReverse.Name = "chkXAxisReverse"
        Me.chkXAxisReverse.Size = New System.Drawing.Size(16, 24)
        Me.chkXAxisReverse.TabIndex = 35
        '
        'txtAxisFont
        '
        Me.txtAxisFont.Location = New System.Drawing.Point(104, 80)
        Me.txtAxisFont.Name = "txtAxisFont"
        Me.txtAxisFont.ReadOnly = True
        Me.txtAxisFont.Size = New System.Drawing.Size(168, 20)
        Me.txtAxisFont.TabIndex = 32
        Me.txtAxisFont.TabStop = False
        Me.txtAxisFont.Text = ""
        '
        'Label15
        '
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label15.Location = New System.Drawing.Point(32, 83)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "Axis Font:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnAxisFont
        '
        Me.btnAxisFont.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAxisFont.Location = New System.Drawing.Point(272, 80)
        Me.btnAxisFont.Name = "btnAxisFont"
        Me.btnAxisFont.Size = New System.Drawing.Size(22, 20)
        Me.btnAxisFont.TabIndex = 33
        Me.btnAxisFont.Text = "..."
        '
        'Label16
        '
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label16.Location = New System.Drawing.Point(32, 51)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 16)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Grid Colour:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picGridColour
        '
        Me.picGridColour.BackColor = System.Drawing.Color.White
        Me.picGridColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGridColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picGridColour.Location = New System.Drawing.Point(104, 48)
        Me.picGridColour.Name = "picGridColour"
        Me.picGridColour.Size = New System.Drawing.Size(21, 20)
        Me.picGridColour.TabIndex = 31
        Me.picGridColour.TabStop = False
        Me.picGridColour.Tag = ""
        '
        'cboGridStyle
        '
        Me.cboGridStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGridStyle.Items.AddRange(New Object() {"None", "Horizontal Only", "Vertical Only", "Both"})
        Me.cboGridStyle.Location = New System.Drawing.Point(104, 24)
        Me.cboGridStyle.Name = "cboGridStyle"
        Me.cboGridStyle.Size = New System.Drawing.Size(120, 21)
        Me.cboGridStyle.TabIndex = 28
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(16, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Grid Style:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtXAxisSpan
        '
        Me.txtXAxisSpan.Location = New System.Drawing.Point(104, 104)
        Me.txtXAxisSpan.Name = "txtXAxisSpan"
        Me.txtXAxisSpan.Size = New System.Drawing.Size(48, 20)
        Me.txtXAxisSpan.TabIndex = 32
        Me.txtXAxisSpan.TabStop = False
        Me.txtXAxisSpan.Text = ""
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(7, 141)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Reverse X Axis:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(32, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "X Axis Span:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkRotate
        '
        Me.chkRotate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkRotate.Location = New System.Drawing.Point(104, 160)
        Me.chkRotate.Name = "chkRotate"
        Me.chkRotate.Size = New System.Drawing.Size(16, 24)
        Me.chkRotate.TabIndex = 35
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(8, 165)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Rotate Chart:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkLegendVisible
        '
        Me.chkLegendVisible.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkLegendVisible.Location = New System.Drawing.Point(104, 184)
        Me.chkLegendVisible.Name = "chkLegendVisible"
        Me.chkLegendVisible.Size = New System.Drawing.Size(16, 24)
        Me.chkLegendVisible.TabIndex = 35
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(7, 189)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Legend Visible:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(156, 107)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(108, 16)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "ms (time ticks)"
        '
        'chkMarkersVisible
        '
        Me.chkMarkersVisible.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkMarkersVisible.Location = New System.Drawing.Point(104, 208)
        Me.chkMarkersVisible.Name = "chkMarkersVisible"
        Me.chkMarkersVisible.Size = New System.Drawing.Size(16, 24)
        Me.chkMarkersVisible.TabIndex = 35
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(8, 212)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Markers Visible:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Chart
        '
        Me.Controls.Add(Me.grpPanelProperties)
        Me.Name = "Chart"
        Me.Size = New System.Drawing.Size(304, 320)
        Me.grpPanelProperties.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace

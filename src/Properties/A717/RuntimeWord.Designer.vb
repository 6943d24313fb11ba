Option Explicit On
Option Strict On

Namespace Properties.A717
Partial Class RuntimeWord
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
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents lblRaw As System.Windows.Forms.Label
  Friend WithEvents lblAge As System.Windows.Forms.Label
  Friend WithEvents lblCount As System.Windows.Forms.Label
  Friend WithEvents lblInterval As System.Windows.Forms.Label
  Friend WithEvents lblChannel As System.Windows.Forms.Label
  Friend WithEvents lblLabel As System.Windows.Forms.Label
  Friend WithEvents Label14 As System.Windows.Forms.Label
  Friend WithEvents Label15 As System.Windows.Forms.Label
  Friend WithEvents lblDataItem As System.Windows.Forms.Label
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents lblValue As System.Windows.Forms.Label
  Friend WithEvents Label31 As System.Windows.Forms.Label
  Friend WithEvents lblSyncFOM As System.Windows.Forms.Label
  Friend WithEvents lblWordRate As System.Windows.Forms.Label
  Friend WithEvents lblInputType As System.Windows.Forms.Label
  Friend WithEvents lblEncodingError As System.Windows.Forms.Label
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents pnlDataItem As System.Windows.Forms.Panel
  Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
  Friend WithEvents Label16 As System.Windows.Forms.Label
  Friend WithEvents Label37 As System.Windows.Forms.Label
  Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
  Friend WithEvents pnlWord As System.Windows.Forms.Panel
  Friend WithEvents lblReceivedAt As System.Windows.Forms.Label
  Friend WithEvents Label10 As System.Windows.Forms.Label

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.Label5 = New System.Windows.Forms.Label
    Me.Label6 = New System.Windows.Forms.Label
    Me.Label7 = New System.Windows.Forms.Label
    Me.Label8 = New System.Windows.Forms.Label
    Me.lblSyncFOM = New System.Windows.Forms.Label
    Me.lblWordRate = New System.Windows.Forms.Label
    Me.lblRaw = New System.Windows.Forms.Label
    Me.lblAge = New System.Windows.Forms.Label
    Me.lblCount = New System.Windows.Forms.Label
    Me.lblInterval = New System.Windows.Forms.Label
    Me.lblInputType = New System.Windows.Forms.Label
    Me.lblEncodingError = New System.Windows.Forms.Label
    Me.lblChannel = New System.Windows.Forms.Label
    Me.lblLabel = New System.Windows.Forms.Label
    Me.Label14 = New System.Windows.Forms.Label
    Me.Label15 = New System.Windows.Forms.Label
    Me.lblValue = New System.Windows.Forms.Label
    Me.Label31 = New System.Windows.Forms.Label
    Me.lblDataItem = New System.Windows.Forms.Label
    Me.Label12 = New System.Windows.Forms.Label
    Me.Panel1 = New System.Windows.Forms.Panel
    Me.pnlDataItem = New System.Windows.Forms.Panel
    Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx
    Me.Label16 = New System.Windows.Forms.Label
    Me.pnlWord = New System.Windows.Forms.Panel
    Me.Label37 = New System.Windows.Forms.Label
    Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
    Me.lblReceivedAt = New System.Windows.Forms.Label
    Me.Label10 = New System.Windows.Forms.Label
    Me.Panel1.SuspendLayout()
    Me.pnlDataItem.SuspendLayout()
    Me.pnlWord.SuspendLayout()
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(16, 72)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(72, 16)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Sync FOM:"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'Label2
    '
    Me.Label2.Location = New System.Drawing.Point(24, 88)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(64, 16)
    Me.Label2.TabIndex = 0
    Me.Label2.Text = "Word Rate:"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'Label3
    '
    Me.Label3.Location = New System.Drawing.Point(16, 104)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(72, 16)
    Me.Label3.TabIndex = 0
    Me.Label3.Text = "Raw:"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'Label4
    '
    Me.Label4.Location = New System.Drawing.Point(16, 128)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(72, 16)
    Me.Label4.TabIndex = 0
    Me.Label4.Text = "Age:"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'Label5
    '
    Me.Label5.Location = New System.Drawing.Point(32, 144)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(56, 16)
    Me.Label5.TabIndex = 0
    Me.Label5.Text = "Count:"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'Label6
    '
    Me.Label6.Location = New System.Drawing.Point(16, 160)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(72, 16)
    Me.Label6.TabIndex = 0
    Me.Label6.Text = "Interval:"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'Label7
    '
    Me.Label7.Location = New System.Drawing.Point(16, 200)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(72, 16)
    Me.Label7.TabIndex = 0
    Me.Label7.Text = "Input Type:"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'Label8
    '
    Me.Label8.Location = New System.Drawing.Point(32, 216)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(56, 16)
    Me.Label8.TabIndex = 0
    Me.Label8.Text = "Enc. Err:"
    Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'lblSyncFOM
    '
    Me.lblSyncFOM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblSyncFOM.Location = New System.Drawing.Point(88, 72)
    Me.lblSyncFOM.Name = "lblSyncFOM"
    Me.lblSyncFOM.Size = New System.Drawing.Size(280, 16)
    Me.lblSyncFOM.TabIndex = 0
    '
    'lblWordRate
    '
    Me.lblWordRate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblWordRate.Location = New System.Drawing.Point(88, 88)
    Me.lblWordRate.Name = "lblWordRate"
    Me.lblWordRate.Size = New System.Drawing.Size(280, 16)
    Me.lblWordRate.TabIndex = 0
    '
    'lblRaw
    '
    Me.lblRaw.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblRaw.Location = New System.Drawing.Point(88, 104)
    Me.lblRaw.Name = "lblRaw"
    Me.lblRaw.Size = New System.Drawing.Size(280, 16)
    Me.lblRaw.TabIndex = 0
    '
    'lblAge
    '
    Me.lblAge.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblAge.Location = New System.Drawing.Point(88, 128)
    Me.lblAge.Name = "lblAge"
    Me.lblAge.Size = New System.Drawing.Size(280, 16)
    Me.lblAge.TabIndex = 0
    '
    'lblCount
    '
    Me.lblCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblCount.Location = New System.Drawing.Point(88, 144)
    Me.lblCount.Name = "lblCount"
    Me.lblCount.Size = New System.Drawing.Size(280, 16)
    Me.lblCount.TabIndex = 0
    '
    'lblInterval
    '
    Me.lblInterval.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblInterval.Location = New System.Drawing.Point(88, 160)
    Me.lblInterval.Name = "lblInterval"
    Me.lblInterval.Size = New System.Drawing.Size(280, 16)
    Me.lblInterval.TabIndex = 0
    '
    'lblInputType
    '
    Me.lblInputType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblInputType.Location = New System.Drawing.Point(88, 200)
    Me.lblInputType.Name = "lblInputType"
    Me.lblInputType.Size = New System.Drawing.Size(280, 16)
    Me.lblInputType.TabIndex = 0
    '
    'lblEncodingError
    '
    Me.lblEncodingError.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblEncodingError.Location = New System.Drawing.Point(88, 216)
    Me.lblEncodingError.Name = "lblEncodingError"
    Me.lblEncodingError.Size = New System.Drawing.Size(280, 16)
    Me.lblEncodingError.TabIndex = 0
    '
    'lblChannel
    '
    Me.lblChannel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblChannel.Location = New System.Drawing.Point(88, 32)
    Me.lblChannel.Name = "lblChannel"
    Me.lblChannel.Size = New System.Drawing.Size(280, 16)
    Me.lblChannel.TabIndex = 0
    '
    'lblLabel
    '
    Me.lblLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblLabel.Location = New System.Drawing.Point(88, 48)
    Me.lblLabel.Name = "lblLabel"
    Me.lblLabel.Size = New System.Drawing.Size(280, 16)
    Me.lblLabel.TabIndex = 0
    '
    'Label14
    '
    Me.Label14.Location = New System.Drawing.Point(16, 32)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(72, 16)
    Me.Label14.TabIndex = 0
    Me.Label14.Text = "Channel:"
    Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'Label15
    '
    Me.Label15.Location = New System.Drawing.Point(16, 48)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(72, 16)
    Me.Label15.TabIndex = 0
    Me.Label15.Text = "Word:"
    Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'lblValue
    '
    Me.lblValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblValue.Location = New System.Drawing.Point(88, 48)
    Me.lblValue.Name = "lblValue"
    Me.lblValue.Size = New System.Drawing.Size(280, 16)
    Me.lblValue.TabIndex = 4
    '
    'Label31
    '
    Me.Label31.Location = New System.Drawing.Point(16, 48)
    Me.Label31.Name = "Label31"
    Me.Label31.Size = New System.Drawing.Size(72, 16)
    Me.Label31.TabIndex = 3
    Me.Label31.Text = "Value:"
    Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'lblDataItem
    '
    Me.lblDataItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblDataItem.Location = New System.Drawing.Point(88, 32)
    Me.lblDataItem.Name = "lblDataItem"
    Me.lblDataItem.Size = New System.Drawing.Size(280, 16)
    Me.lblDataItem.TabIndex = 2
    '
    'Label12
    '
    Me.Label12.Location = New System.Drawing.Point(16, 32)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(72, 16)
    Me.Label12.TabIndex = 1
    Me.Label12.Text = "Name:"
    Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'Panel1
    '
    Me.Panel1.AutoScroll = True
    Me.Panel1.BackColor = System.Drawing.Color.White
    Me.Panel1.Controls.Add(Me.pnlDataItem)
    Me.Panel1.Controls.Add(Me.pnlWord)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel1.Location = New System.Drawing.Point(1, 1)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(374, 358)
    Me.Panel1.TabIndex = 12
    '
    'pnlDataItem
    '
    Me.pnlDataItem.Controls.Add(Me.PanelEx2)
    Me.pnlDataItem.Controls.Add(Me.Label16)
    Me.pnlDataItem.Controls.Add(Me.lblValue)
    Me.pnlDataItem.Controls.Add(Me.Label31)
    Me.pnlDataItem.Controls.Add(Me.lblDataItem)
    Me.pnlDataItem.Controls.Add(Me.Label12)
    Me.pnlDataItem.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlDataItem.Location = New System.Drawing.Point(0, 240)
    Me.pnlDataItem.Name = "pnlDataItem"
    Me.pnlDataItem.Size = New System.Drawing.Size(374, 72)
    Me.pnlDataItem.TabIndex = 12
    '
    'PanelEx2
    '
    Me.PanelEx2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.PanelEx2.Location = New System.Drawing.Point(8, 24)
    Me.PanelEx2.Name = "PanelEx2"
    Me.PanelEx2.Size = New System.Drawing.Size(358, 2)
    '
    '
    '
    Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
    Me.PanelEx2.Style.BackColor1.Color = System.Drawing.Color.White
    Me.PanelEx2.Style.BackColor2.Color = System.Drawing.SystemColors.InactiveCaption
    Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
    Me.PanelEx2.Style.BorderWidth = 0
    Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
    Me.PanelEx2.Style.GradientAngle = 180
    Me.PanelEx2.TabIndex = 1
    '
    'Label16
    '
    Me.Label16.AutoSize = True
    Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label16.ForeColor = System.Drawing.SystemColors.Highlight
    Me.Label16.Location = New System.Drawing.Point(8, 8)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(95, 16)
    Me.Label16.TabIndex = 0
    Me.Label16.Text = "Data Item Details"
    '
    'pnlWord
    '
    Me.pnlWord.Controls.Add(Me.lblReceivedAt)
    Me.pnlWord.Controls.Add(Me.Label10)
    Me.pnlWord.Controls.Add(Me.Label37)
    Me.pnlWord.Controls.Add(Me.PanelEx1)
    Me.pnlWord.Controls.Add(Me.Label8)
    Me.pnlWord.Controls.Add(Me.lblSyncFOM)
    Me.pnlWord.Controls.Add(Me.lblWordRate)
    Me.pnlWord.Controls.Add(Me.lblRaw)
    Me.pnlWord.Controls.Add(Me.lblAge)
    Me.pnlWord.Controls.Add(Me.lblCount)
    Me.pnlWord.Controls.Add(Me.lblInterval)
    Me.pnlWord.Controls.Add(Me.lblInputType)
    Me.pnlWord.Controls.Add(Me.lblEncodingError)
    Me.pnlWord.Controls.Add(Me.lblChannel)
    Me.pnlWord.Controls.Add(Me.lblLabel)
    Me.pnlWord.Controls.Add(Me.Label14)
    Me.pnlWord.Controls.Add(Me.Label15)
    Me.pnlWord.Controls.Add(Me.Label6)
    Me.pnlWord.Controls.Add(Me.Label5)
    Me.pnlWord.Controls.Add(Me.Label4)
    Me.pnlWord.Controls.Add(Me.Label3)
    Me.pnlWord.Controls.Add(Me.Label2)
    Me.pnlWord.Controls.Add(Me.Label1)
    Me.pnlWord.Controls.Add(Me.Label7)
    Me.pnlWord.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlWord.Location = New System.Drawing.Point(0, 0)
    Me.pnlWord.Name = "pnlWord"
    Me.pnlWord.Size = New System.Drawing.Size(374, 240)
    Me.pnlWord.TabIndex = 11
    '
    'Label37
    '
    Me.Label37.AutoSize = True
    Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label37.ForeColor = System.Drawing.SystemColors.Highlight
    Me.Label37.Location = New System.Drawing.Point(8, 8)
    Me.Label37.Name = "Label37"
    Me.Label37.Size = New System.Drawing.Size(72, 16)
    Me.Label37.TabIndex = 0
    Me.Label37.Text = "Word Details"
    '
    'PanelEx1
    '
    Me.PanelEx1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.PanelEx1.Location = New System.Drawing.Point(8, 24)
    Me.PanelEx1.Name = "PanelEx1"
    Me.PanelEx1.Size = New System.Drawing.Size(358, 2)
    '
    '
    '
    Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
    Me.PanelEx1.Style.BackColor1.Color = System.Drawing.Color.White
    Me.PanelEx1.Style.BackColor2.Color = System.Drawing.SystemColors.InactiveCaption
    Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
    Me.PanelEx1.Style.BorderWidth = 0
    Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
    Me.PanelEx1.Style.GradientAngle = 180
    Me.PanelEx1.TabIndex = 1
    '
    'lblReceivedAt
    '
    Me.lblReceivedAt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblReceivedAt.Location = New System.Drawing.Point(88, 176)
    Me.lblReceivedAt.Name = "lblReceivedAt"
    Me.lblReceivedAt.Size = New System.Drawing.Size(272, 16)
    Me.lblReceivedAt.TabIndex = 3
    '
    'Label10
    '
    Me.Label10.Location = New System.Drawing.Point(16, 176)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(72, 16)
    Me.Label10.TabIndex = 2
    Me.Label10.Text = "Received At:"
    Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'RuntimeWord
    '
    Me.AutoScroll = True
    Me.BackColor = System.Drawing.SystemColors.ControlDark
    Me.Controls.Add(Me.Panel1)
    Me.DockPadding.All = 1
    Me.Name = "RuntimeWord"
    Me.Size = New System.Drawing.Size(376, 360)
    Me.Panel1.ResumeLayout(False)
    Me.pnlDataItem.ResumeLayout(False)
    Me.pnlWord.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
End Namespace

Namespace Properties.M1553
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RuntimeMessage
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblAge As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents lblInterval As System.Windows.Forms.Label
    Friend WithEvents lblParity As System.Windows.Forms.Label
    Friend WithEvents lblWordCount As System.Windows.Forms.Label
    Friend WithEvents lblBus As System.Windows.Forms.Label
    Friend WithEvents lblManchesterError As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblChannel As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblRxStatusWord As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblTxCmdWord As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblRxCmdWord As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblTxStatusWord As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblRT As System.Windows.Forms.Label
    Friend WithEvents lblValue As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblDataItem As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblWordRaw As System.Windows.Forms.Label
    Friend WithEvents lblWord As System.Windows.Forms.Label
    Friend WithEvents lblWordParity As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlDataItem As System.Windows.Forms.Panel
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents pnlMessage As System.Windows.Forms.Panel
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlDataWord As System.Windows.Forms.Panel
    Friend WithEvents PanelEx3 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblReceivedAt As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblWordCount = New System.Windows.Forms.Label()
        Me.lblManchesterError = New System.Windows.Forms.Label()
        Me.lblAge = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lblInterval = New System.Windows.Forms.Label()
        Me.lblParity = New System.Windows.Forms.Label()
        Me.lblBus = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblChannel = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblRT = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lblRxStatusWord = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblTxStatusWord = New System.Windows.Forms.Label()
        Me.lblTxCmdWord = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblRxCmdWord = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblWordParity = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblValue = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblDataItem = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblWordRaw = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblWord = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlDataItem = New System.Windows.Forms.Panel()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.pnlDataWord = New System.Windows.Forms.Panel()
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pnlMessage = New System.Windows.Forms.Panel()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblReceivedAt = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.pnlDataItem.SuspendLayout()
        Me.pnlDataWord.SuspendLayout()
        Me.pnlMessage.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Words:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Age:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Count:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Interval:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 200)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Parity:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Bus:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWordCount
        '
        Me.lblWordCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWordCount.Location = New System.Drawing.Point(96, 88)
        Me.lblWordCount.Name = "lblWordCount"
        Me.lblWordCount.Size = New System.Drawing.Size(336, 16)
        Me.lblWordCount.TabIndex = 0
        '
        'lblManchesterError
        '
        Me.lblManchesterError.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblManchesterError.Location = New System.Drawing.Point(96, 216)
        Me.lblManchesterError.Name = "lblManchesterError"
        Me.lblManchesterError.Size = New System.Drawing.Size(336, 16)
        Me.lblManchesterError.TabIndex = 0
        '
        'lblAge
        '
        Me.lblAge.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAge.Location = New System.Drawing.Point(96, 128)
        Me.lblAge.Name = "lblAge"
        Me.lblAge.Size = New System.Drawing.Size(336, 16)
        Me.lblAge.TabIndex = 0
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCount.Location = New System.Drawing.Point(96, 144)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(336, 16)
        Me.lblCount.TabIndex = 0
        '
        'lblInterval
        '
        Me.lblInterval.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInterval.Location = New System.Drawing.Point(96, 160)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(336, 16)
        Me.lblInterval.TabIndex = 0
        '
        'lblParity
        '
        Me.lblParity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblParity.Location = New System.Drawing.Point(96, 200)
        Me.lblParity.Name = "lblParity"
        Me.lblParity.Size = New System.Drawing.Size(336, 16)
        Me.lblParity.TabIndex = 0
        '
        'lblBus
        '
        Me.lblBus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBus.Location = New System.Drawing.Point(96, 104)
        Me.lblBus.Name = "lblBus"
        Me.lblBus.Size = New System.Drawing.Size(336, 16)
        Me.lblBus.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 216)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Manchester Err:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Channel:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblChannel
        '
        Me.lblChannel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblChannel.Location = New System.Drawing.Point(96, 32)
        Me.lblChannel.Name = "lblChannel"
        Me.lblChannel.Size = New System.Drawing.Size(336, 16)
        Me.lblChannel.TabIndex = 0
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(16, 48)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 16)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "RT:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRT
        '
        Me.lblRT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRT.Location = New System.Drawing.Point(96, 48)
        Me.lblRT.Name = "lblRT"
        Me.lblRT.Size = New System.Drawing.Size(336, 16)
        Me.lblRT.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(16, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Message:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMessage
        '
        Me.lblMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage.Location = New System.Drawing.Point(96, 64)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(336, 16)
        Me.lblMessage.TabIndex = 0
        '
        'lblRxStatusWord
        '
        Me.lblRxStatusWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRxStatusWord.Location = New System.Drawing.Point(96, 272)
        Me.lblRxStatusWord.Name = "lblRxStatusWord"
        Me.lblRxStatusWord.Size = New System.Drawing.Size(336, 16)
        Me.lblRxStatusWord.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(16, 240)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Rx Cmd Word:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 272)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Rx Status Word:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTxStatusWord
        '
        Me.lblTxStatusWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTxStatusWord.Location = New System.Drawing.Point(96, 288)
        Me.lblTxStatusWord.Name = "lblTxStatusWord"
        Me.lblTxStatusWord.Size = New System.Drawing.Size(336, 16)
        Me.lblTxStatusWord.TabIndex = 0
        '
        'lblTxCmdWord
        '
        Me.lblTxCmdWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTxCmdWord.Location = New System.Drawing.Point(96, 256)
        Me.lblTxCmdWord.Name = "lblTxCmdWord"
        Me.lblTxCmdWord.Size = New System.Drawing.Size(336, 16)
        Me.lblTxCmdWord.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 288)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 16)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Tx Status Word:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRxCmdWord
        '
        Me.lblRxCmdWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRxCmdWord.Location = New System.Drawing.Point(96, 240)
        Me.lblRxCmdWord.Name = "lblRxCmdWord"
        Me.lblRxCmdWord.Size = New System.Drawing.Size(336, 16)
        Me.lblRxCmdWord.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(16, 256)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 16)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Tx Cmd Word:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWordParity
        '
        Me.lblWordParity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWordParity.Location = New System.Drawing.Point(96, 64)
        Me.lblWordParity.Name = "lblWordParity"
        Me.lblWordParity.Size = New System.Drawing.Size(336, 16)
        Me.lblWordParity.TabIndex = 6
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(24, 64)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 16)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "Parity:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblValue
        '
        Me.lblValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblValue.Location = New System.Drawing.Point(96, 48)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(336, 16)
        Me.lblValue.TabIndex = 4
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(24, 48)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(72, 16)
        Me.Label31.TabIndex = 3
        Me.Label31.Text = "Value:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDataItem
        '
        Me.lblDataItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDataItem.Location = New System.Drawing.Point(96, 32)
        Me.lblDataItem.Name = "lblDataItem"
        Me.lblDataItem.Size = New System.Drawing.Size(336, 16)
        Me.lblDataItem.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(24, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 16)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Name:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWordRaw
        '
        Me.lblWordRaw.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWordRaw.Location = New System.Drawing.Point(96, 48)
        Me.lblWordRaw.Name = "lblWordRaw"
        Me.lblWordRaw.Size = New System.Drawing.Size(336, 16)
        Me.lblWordRaw.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(24, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 16)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Raw:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWord
        '
        Me.lblWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWord.Location = New System.Drawing.Point(96, 32)
        Me.lblWord.Name = "lblWord"
        Me.lblWord.Size = New System.Drawing.Size(336, 16)
        Me.lblWord.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(24, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 16)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Word:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.pnlDataItem)
        Me.Panel1.Controls.Add(Me.pnlDataWord)
        Me.Panel1.Controls.Add(Me.pnlMessage)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(438, 526)
        Me.Panel1.TabIndex = 13
        '
        'pnlDataItem
        '
        Me.pnlDataItem.Controls.Add(Me.PanelEx2)
        Me.pnlDataItem.Controls.Add(Me.Label22)
        Me.pnlDataItem.Controls.Add(Me.lblValue)
        Me.pnlDataItem.Controls.Add(Me.Label31)
        Me.pnlDataItem.Controls.Add(Me.lblDataItem)
        Me.pnlDataItem.Controls.Add(Me.Label12)
        Me.pnlDataItem.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDataItem.Location = New System.Drawing.Point(0, 400)
        Me.pnlDataItem.Name = "pnlDataItem"
        Me.pnlDataItem.Size = New System.Drawing.Size(438, 72)
        Me.pnlDataItem.TabIndex = 12
        '
        'PanelEx2
        '
        Me.PanelEx2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelEx2.Location = New System.Drawing.Point(8, 24)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(422, 2)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx2.Style.BackColor2.Color = System.Drawing.SystemColors.InactiveCaption
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.BorderWidth = 0
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 180
        Me.PanelEx2.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label22.Location = New System.Drawing.Point(8, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(95, 16)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Data Item Details"
        '
        'pnlDataWord
        '
        Me.pnlDataWord.Controls.Add(Me.PanelEx3)
        Me.pnlDataWord.Controls.Add(Me.Label9)
        Me.pnlDataWord.Controls.Add(Me.lblWordParity)
        Me.pnlDataWord.Controls.Add(Me.Label20)
        Me.pnlDataWord.Controls.Add(Me.lblWordRaw)
        Me.pnlDataWord.Controls.Add(Me.Label14)
        Me.pnlDataWord.Controls.Add(Me.lblWord)
        Me.pnlDataWord.Controls.Add(Me.Label17)
        Me.pnlDataWord.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDataWord.Location = New System.Drawing.Point(0, 312)
        Me.pnlDataWord.Name = "pnlDataWord"
        Me.pnlDataWord.Size = New System.Drawing.Size(438, 88)
        Me.pnlDataWord.TabIndex = 12
        '
        'PanelEx3
        '
        Me.PanelEx3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelEx3.Location = New System.Drawing.Point(8, 24)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(422, 2)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx3.Style.BackColor2.Color = System.Drawing.SystemColors.InactiveCaption
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx3.Style.BorderWidth = 0
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 180
        Me.PanelEx3.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Data Word Details"
        '
        'pnlMessage
        '
        Me.pnlMessage.Controls.Add(Me.Label15)
        Me.pnlMessage.Controls.Add(Me.lblReceivedAt)
        Me.pnlMessage.Controls.Add(Me.Label42)
        Me.pnlMessage.Controls.Add(Me.PanelEx1)
        Me.pnlMessage.Controls.Add(Me.Label1)
        Me.pnlMessage.Controls.Add(Me.Label4)
        Me.pnlMessage.Controls.Add(Me.Label5)
        Me.pnlMessage.Controls.Add(Me.Label6)
        Me.pnlMessage.Controls.Add(Me.Label7)
        Me.pnlMessage.Controls.Add(Me.Label8)
        Me.pnlMessage.Controls.Add(Me.lblWordCount)
        Me.pnlMessage.Controls.Add(Me.lblManchesterError)
        Me.pnlMessage.Controls.Add(Me.lblAge)
        Me.pnlMessage.Controls.Add(Me.lblCount)
        Me.pnlMessage.Controls.Add(Me.lblInterval)
        Me.pnlMessage.Controls.Add(Me.lblParity)
        Me.pnlMessage.Controls.Add(Me.lblBus)
        Me.pnlMessage.Controls.Add(Me.Label2)
        Me.pnlMessage.Controls.Add(Me.Label3)
        Me.pnlMessage.Controls.Add(Me.lblChannel)
        Me.pnlMessage.Controls.Add(Me.Label33)
        Me.pnlMessage.Controls.Add(Me.lblRT)
        Me.pnlMessage.Controls.Add(Me.Label13)
        Me.pnlMessage.Controls.Add(Me.lblMessage)
        Me.pnlMessage.Controls.Add(Me.lblRxStatusWord)
        Me.pnlMessage.Controls.Add(Me.Label10)
        Me.pnlMessage.Controls.Add(Me.Label18)
        Me.pnlMessage.Controls.Add(Me.Label11)
        Me.pnlMessage.Controls.Add(Me.lblTxStatusWord)
        Me.pnlMessage.Controls.Add(Me.lblTxCmdWord)
        Me.pnlMessage.Controls.Add(Me.Label16)
        Me.pnlMessage.Controls.Add(Me.lblRxCmdWord)
        Me.pnlMessage.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMessage.Location = New System.Drawing.Point(0, 0)
        Me.pnlMessage.Name = "pnlMessage"
        Me.pnlMessage.Size = New System.Drawing.Size(438, 312)
        Me.pnlMessage.TabIndex = 11
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label42.Location = New System.Drawing.Point(8, 8)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(91, 16)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Message Details"
        '
        'PanelEx1
        '
        Me.PanelEx1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelEx1.Location = New System.Drawing.Point(8, 24)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(422, 2)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx1.Style.BackColor2.Color = System.Drawing.SystemColors.InactiveCaption
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.BorderWidth = 0
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 180
        Me.PanelEx1.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(16, 176)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 16)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Received At:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblReceivedAt
        '
        Me.lblReceivedAt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReceivedAt.Location = New System.Drawing.Point(96, 176)
        Me.lblReceivedAt.Name = "lblReceivedAt"
        Me.lblReceivedAt.Size = New System.Drawing.Size(336, 16)
        Me.lblReceivedAt.TabIndex = 2
        '
        'RuntimeMessage
        '
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Controls.Add(Me.Panel1)
        Me.DockPadding.All = 1
        Me.Name = "RuntimeMessage"
        Me.Size = New System.Drawing.Size(440, 528)
        Me.Panel1.ResumeLayout(False)
        Me.pnlDataItem.ResumeLayout(False)
        Me.pnlDataWord.ResumeLayout(False)
        Me.pnlMessage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace

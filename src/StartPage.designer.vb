Partial Class StartPage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ttpStart As System.Windows.Forms.ToolTip
    Friend WithEvents lblProductRangeName As System.Windows.Forms.Label
    Friend WithEvents lblProductName As System.Windows.Forms.Label
    Friend WithEvents picAppIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents pnlPanel2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnCreatePackage As System.Windows.Forms.Button
    Friend WithEvents lblCreatePackageNumber As System.Windows.Forms.Label
    Friend WithEvents lblFile1 As System.Windows.Forms.Label
    Friend WithEvents lnkFile1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnOpenPackage As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblOpenPackageNumber As System.Windows.Forms.Label
    Friend WithEvents lnkFile2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFile3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFile4 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblFile2 As System.Windows.Forms.Label
    Friend WithEvents lblFile3 As System.Windows.Forms.Label
    Friend WithEvents lblFile4 As System.Windows.Forms.Label
    Friend WithEvents lblDevice As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblSearchNumber As System.Windows.Forms.Label
    Friend WithEvents btnCustomAddin As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblCustomAddinNumber As System.Windows.Forms.Label
    Friend WithEvents pnlSide As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cboDevices As System.Windows.Forms.ComboBox
    Friend WithEvents lblURL As System.Windows.Forms.LinkLabel
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblRefresh As System.Windows.Forms.LinkLabel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(StartPage))
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCreatePackage = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblCreatePackageNumber = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ttpStart = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblProductRangeName = New System.Windows.Forms.Label
        Me.lblProductName = New System.Windows.Forms.Label
        Me.picAppIcon = New System.Windows.Forms.PictureBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.pnlPanel2 = New DevComponents.DotNetBar.PanelEx
        Me.lblFile1 = New System.Windows.Forms.Label
        Me.lnkFile1 = New System.Windows.Forms.LinkLabel
        Me.btnOpenPackage = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblOpenPackageNumber = New System.Windows.Forms.Label
        Me.lnkFile2 = New System.Windows.Forms.LinkLabel
        Me.lnkFile3 = New System.Windows.Forms.LinkLabel
        Me.lnkFile4 = New System.Windows.Forms.LinkLabel
        Me.lblFile2 = New System.Windows.Forms.Label
        Me.lblFile3 = New System.Windows.Forms.Label
        Me.lblFile4 = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.lblDevice = New System.Windows.Forms.Label
        Me.btnSearch = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblSearchNumber = New System.Windows.Forms.Label
        Me.btnCustomAddin = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblCustomAddinNumber = New System.Windows.Forms.Label
        Me.pnlSide = New DevComponents.DotNetBar.PanelEx
        Me.cboDevices = New System.Windows.Forms.ComboBox
        Me.lblURL = New System.Windows.Forms.LinkLabel
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblRefresh = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(88, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Start"
        '
        'btnCreatePackage
        '
        Me.btnCreatePackage.BackColor = System.Drawing.SystemColors.Control
        Me.btnCreatePackage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreatePackage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCreatePackage.Location = New System.Drawing.Point(176, 200)
        Me.btnCreatePackage.Name = "btnCreatePackage"
        Me.btnCreatePackage.Size = New System.Drawing.Size(120, 23)
        Me.btnCreatePackage.TabIndex = 0
        Me.btnCreatePackage.Text = "Create Package..."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(120, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(304, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Select one of the options below to get you started:"
        '
        'lblCreatePackageNumber
        '
        Me.lblCreatePackageNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblCreatePackageNumber.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreatePackageNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCreatePackageNumber.Location = New System.Drawing.Point(128, 168)
        Me.lblCreatePackageNumber.Name = "lblCreatePackageNumber"
        Me.lblCreatePackageNumber.Size = New System.Drawing.Size(32, 32)
        Me.lblCreatePackageNumber.TabIndex = 0
        Me.lblCreatePackageNumber.Text = "1."
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(160, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(560, 24)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "To create a new Package click Create Package..."
        '
        'lblProductRangeName
        '
        Me.lblProductRangeName.AutoSize = True
        Me.lblProductRangeName.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductRangeName.Location = New System.Drawing.Point(104, 46)
        Me.lblProductRangeName.Name = "lblProductRangeName"
        Me.lblProductRangeName.Size = New System.Drawing.Size(189, 26)
        Me.lblProductRangeName.TabIndex = 12
        Me.lblProductRangeName.Text = "Product Range Name"
        '
        'lblProductName
        '
        Me.lblProductName.AutoSize = True
        Me.lblProductName.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductName.Location = New System.Drawing.Point(88, 11)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(246, 42)
        Me.lblProductName.TabIndex = 13
        Me.lblProductName.Text = "Product Name"
        '
        'picAppIcon
        '
        Me.picAppIcon.Image = CType(resources.GetObject("picAppIcon.Image"), System.Drawing.Image)
        Me.picAppIcon.Location = New System.Drawing.Point(32, 16)
        Me.picAppIcon.Name = "picAppIcon"
        Me.picAppIcon.Size = New System.Drawing.Size(48, 48)
        Me.picAppIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picAppIcon.TabIndex = 11
        Me.picAppIcon.TabStop = False
        '
        'lblDate
        '
        Me.lblDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(696, 16)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(28, 16)
        Me.lblDate.TabIndex = 15
        Me.lblDate.Text = "Date"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlPanel2
        '
        Me.pnlPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPanel2.Location = New System.Drawing.Point(0, 80)
        Me.pnlPanel2.Name = "pnlPanel2"
        Me.pnlPanel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlPanel2.Size = New System.Drawing.Size(736, 8)
        Me.pnlPanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlPanel2.Style.BackColor1.Color = System.Drawing.Color.Gray
        Me.pnlPanel2.Style.BackColor2.Color = System.Drawing.Color.White
        Me.pnlPanel2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlPanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlPanel2.StyleMouseDown.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlPanel2.StyleMouseOver.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlPanel2.TabIndex = 16
        '
        'lblFile1
        '
        Me.lblFile1.BackColor = System.Drawing.Color.Transparent
        Me.lblFile1.Location = New System.Drawing.Point(192, 296)
        Me.lblFile1.Name = "lblFile1"
        Me.lblFile1.Size = New System.Drawing.Size(16, 16)
        Me.lblFile1.TabIndex = 17
        Me.lblFile1.Text = "1. "
        Me.lblFile1.Visible = False
        '
        'lnkFile1
        '
        Me.lnkFile1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkFile1.BackColor = System.Drawing.Color.Transparent
        Me.lnkFile1.Location = New System.Drawing.Point(208, 296)
        Me.lnkFile1.Name = "lnkFile1"
        Me.lnkFile1.Size = New System.Drawing.Size(512, 16)
        Me.lnkFile1.TabIndex = 11
        Me.lnkFile1.Visible = False
        '
        'btnOpenPackage
        '
        Me.btnOpenPackage.BackColor = System.Drawing.SystemColors.Control
        Me.btnOpenPackage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenPackage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOpenPackage.Location = New System.Drawing.Point(176, 264)
        Me.btnOpenPackage.Name = "btnOpenPackage"
        Me.btnOpenPackage.Size = New System.Drawing.Size(120, 23)
        Me.btnOpenPackage.TabIndex = 10
        Me.btnOpenPackage.Text = "Open Package..."
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(160, 240)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(560, 24)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "To open an existing package, click Open Package..."
        '
        'lblOpenPackageNumber
        '
        Me.lblOpenPackageNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblOpenPackageNumber.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpenPackageNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOpenPackageNumber.Location = New System.Drawing.Point(128, 232)
        Me.lblOpenPackageNumber.Name = "lblOpenPackageNumber"
        Me.lblOpenPackageNumber.Size = New System.Drawing.Size(32, 32)
        Me.lblOpenPackageNumber.TabIndex = 8
        Me.lblOpenPackageNumber.Text = "2."
        '
        'lnkFile2
        '
        Me.lnkFile2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkFile2.BackColor = System.Drawing.Color.Transparent
        Me.lnkFile2.Location = New System.Drawing.Point(208, 312)
        Me.lnkFile2.Name = "lnkFile2"
        Me.lnkFile2.Size = New System.Drawing.Size(512, 16)
        Me.lnkFile2.TabIndex = 12
        Me.lnkFile2.Visible = False
        '
        'lnkFile3
        '
        Me.lnkFile3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkFile3.BackColor = System.Drawing.Color.Transparent
        Me.lnkFile3.Location = New System.Drawing.Point(208, 328)
        Me.lnkFile3.Name = "lnkFile3"
        Me.lnkFile3.Size = New System.Drawing.Size(512, 16)
        Me.lnkFile3.TabIndex = 13
        Me.lnkFile3.Visible = False
        '
        'lnkFile4
        '
        Me.lnkFile4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkFile4.BackColor = System.Drawing.Color.Transparent
        Me.lnkFile4.Location = New System.Drawing.Point(208, 344)
        Me.lnkFile4.Name = "lnkFile4"
        Me.lnkFile4.Size = New System.Drawing.Size(512, 16)
        Me.lnkFile4.TabIndex = 14
        Me.lnkFile4.Visible = False
        '
        'lblFile2
        '
        Me.lblFile2.BackColor = System.Drawing.Color.Transparent
        Me.lblFile2.Location = New System.Drawing.Point(192, 312)
        Me.lblFile2.Name = "lblFile2"
        Me.lblFile2.Size = New System.Drawing.Size(16, 16)
        Me.lblFile2.TabIndex = 18
        Me.lblFile2.Text = "2. "
        Me.lblFile2.Visible = False
        '
        'lblFile3
        '
        Me.lblFile3.BackColor = System.Drawing.Color.Transparent
        Me.lblFile3.Location = New System.Drawing.Point(192, 328)
        Me.lblFile3.Name = "lblFile3"
        Me.lblFile3.Size = New System.Drawing.Size(16, 16)
        Me.lblFile3.TabIndex = 15
        Me.lblFile3.Text = "3. "
        Me.lblFile3.Visible = False
        '
        'lblFile4
        '
        Me.lblFile4.BackColor = System.Drawing.Color.Transparent
        Me.lblFile4.Location = New System.Drawing.Point(192, 344)
        Me.lblFile4.Name = "lblFile4"
        Me.lblFile4.Size = New System.Drawing.Size(16, 16)
        Me.lblFile4.TabIndex = 16
        Me.lblFile4.Text = "4. "
        Me.lblFile4.Visible = False
        '
        'lblCopyright
        '
        Me.lblCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyright.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.ForeColor = System.Drawing.Color.Gray
        Me.lblCopyright.Location = New System.Drawing.Point(656, 494)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(61, 19)
        Me.lblCopyright.TabIndex = 12
        Me.lblCopyright.Text = "Copyright"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDevice
        '
        Me.lblDevice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDevice.AutoSize = True
        Me.lblDevice.Location = New System.Drawing.Point(480, 37)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(76, 16)
        Me.lblDevice.TabIndex = 15
        Me.lblDevice.Text = "Active Device:"
        Me.lblDevice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.SystemColors.Control
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSearch.Location = New System.Drawing.Point(176, 400)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(120, 23)
        Me.btnSearch.TabIndex = 0
        Me.btnSearch.Text = "Data Bus Search..."
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(160, 376)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(560, 24)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Start the runtime with no Package and with Search addin loaded..."
        '
        'lblSearchNumber
        '
        Me.lblSearchNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblSearchNumber.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchNumber.Location = New System.Drawing.Point(128, 368)
        Me.lblSearchNumber.Name = "lblSearchNumber"
        Me.lblSearchNumber.Size = New System.Drawing.Size(32, 32)
        Me.lblSearchNumber.TabIndex = 0
        Me.lblSearchNumber.Text = "3."
        '
        'btnCustomAddin
        '
        Me.btnCustomAddin.BackColor = System.Drawing.SystemColors.Control
        Me.btnCustomAddin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCustomAddin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCustomAddin.Location = New System.Drawing.Point(176, 464)
        Me.btnCustomAddin.Name = "btnCustomAddin"
        Me.btnCustomAddin.Size = New System.Drawing.Size(120, 23)
        Me.btnCustomAddin.TabIndex = 0
        Me.btnCustomAddin.Text = "Custom Addin..."
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(160, 440)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(560, 24)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Start the runtime with no Package and a prompt to load a custom addin..."
        '
        'lblCustomAddinNumber
        '
        Me.lblCustomAddinNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblCustomAddinNumber.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomAddinNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomAddinNumber.Location = New System.Drawing.Point(128, 432)
        Me.lblCustomAddinNumber.Name = "lblCustomAddinNumber"
        Me.lblCustomAddinNumber.Size = New System.Drawing.Size(32, 32)
        Me.lblCustomAddinNumber.TabIndex = 0
        Me.lblCustomAddinNumber.Text = "4."
        '
        'pnlSide
        '
        Me.pnlSide.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlSide.Location = New System.Drawing.Point(8, 8)
        Me.pnlSide.Name = "pnlSide"
        Me.pnlSide.Size = New System.Drawing.Size(56, 502)
        Me.pnlSide.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlSide.Style.BackColor1.Color = System.Drawing.Color.Gold
        Me.pnlSide.Style.BackColor2.Color = System.Drawing.Color.Khaki
        Me.pnlSide.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlSide.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlSide.Style.GradientAngle = 90
        Me.pnlSide.TabIndex = 22
        '
        'cboDevices
        '
        Me.cboDevices.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevices.Location = New System.Drawing.Point(560, 35)
        Me.cboDevices.Name = "cboDevices"
        Me.cboDevices.Size = New System.Drawing.Size(168, 21)
        Me.cboDevices.TabIndex = 23
        '
        'lblURL
        '
        Me.lblURL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblURL.BackColor = System.Drawing.Color.Transparent
        Me.lblURL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblURL.LinkColor = System.Drawing.Color.Gray
        Me.lblURL.Location = New System.Drawing.Point(616, 478)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(104, 16)
        Me.lblURL.TabIndex = 24
        Me.lblURL.TabStop = True
        Me.lblURL.Text = "www.vendor.example"
        Me.lblURL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.DimGray
        Me.lblVersion.Location = New System.Drawing.Point(336, 13)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(28, 19)
        Me.lblVersion.TabIndex = 25
        Me.lblVersion.Text = "Ver"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRefresh
        '
        Me.lblRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRefresh.Location = New System.Drawing.Point(672, 58)
        Me.lblRefresh.Name = "lblRefresh"
        Me.lblRefresh.Size = New System.Drawing.Size(56, 16)
        Me.lblRefresh.TabIndex = 26
        Me.lblRefresh.TabStop = True
        Me.lblRefresh.Text = "Refresh"
        Me.lblRefresh.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StartPage
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(736, 516)
        Me.Controls.Add(Me.lblRefresh)
        Me.Controls.Add(Me.picAppIcon)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.lblProductRangeName)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.lblDevice)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblURL)
        Me.Controls.Add(Me.cboDevices)
        Me.Controls.Add(Me.pnlPanel2)
        Me.Controls.Add(Me.pnlSide)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCreatePackage)
        Me.Controls.Add(Me.lblCreatePackageNumber)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnOpenPackage)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblOpenPackageNumber)
        Me.Controls.Add(Me.lnkFile2)
        Me.Controls.Add(Me.lnkFile3)
        Me.Controls.Add(Me.lnkFile4)
        Me.Controls.Add(Me.lblFile2)
        Me.Controls.Add(Me.lblFile3)
        Me.Controls.Add(Me.lblFile4)
        Me.Controls.Add(Me.lblFile1)
        Me.Controls.Add(Me.lnkFile1)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblSearchNumber)
        Me.Controls.Add(Me.btnCustomAddin)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblCustomAddinNumber)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(550, 550)
        Me.Name = "StartPage"
        Me.ShowInTaskbar = False
        Me.Text = "Start Page"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

End Class

Partial Class Splash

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents lblProductRangeName As System.Windows.Forms.Label
    Friend WithEvents lblProductName As System.Windows.Forms.Label
    Friend WithEvents lblProductStrapLine As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblLicenseKey As System.Windows.Forms.Label
    Friend WithEvents lblRegisteredUser As System.Windows.Forms.Label
    Friend WithEvents picAppIcon As System.Windows.Forms.PictureBox
    Friend WithEvents pnlPanel3 As System.Windows.Forms.Panel
    Friend WithEvents pnlPanel4 As System.Windows.Forms.Panel
    Friend WithEvents pnlPanel5 As System.Windows.Forms.Panel
    Friend WithEvents pnlPanel6 As System.Windows.Forms.Panel
    Friend WithEvents lblRegisteredTo As System.Windows.Forms.Label
    Friend WithEvents pnlPanel7 As System.Windows.Forms.Panel
    Friend WithEvents pnlSide As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lblBuild As System.Windows.Forms.Label
    Friend WithEvents pnlPanel2 As DevComponents.DotNetBar.PanelEx

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim tResources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Splash))
        Me.lblCompanyName = New System.Windows.Forms.Label
        Me.lblProductRangeName = New System.Windows.Forms.Label
        Me.lblProductName = New System.Windows.Forms.Label
        Me.lblProductStrapLine = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblLicenseKey = New System.Windows.Forms.Label
        Me.lblRegisteredUser = New System.Windows.Forms.Label
        Me.picAppIcon = New System.Windows.Forms.PictureBox
        Me.pnlPanel3 = New System.Windows.Forms.Panel
        Me.pnlPanel4 = New System.Windows.Forms.Panel
        Me.pnlPanel5 = New System.Windows.Forms.Panel
        Me.pnlPanel6 = New System.Windows.Forms.Panel
        Me.lblRegisteredTo = New System.Windows.Forms.Label
        Me.pnlPanel7 = New System.Windows.Forms.Panel
        Me.pnlSide = New DevComponents.DotNetBar.PanelEx
        Me.lblBuild = New System.Windows.Forms.Label
        Me.pnlPanel2 = New DevComponents.DotNetBar.PanelEx
        Me.SuspendLayout()
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.Location = New System.Drawing.Point(94, 8)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(161, 26)
        Me.lblCompanyName.TabIndex = 0
        Me.lblCompanyName.Text = "Company Name"
        '
        'lblProductRangeName
        '
        Me.lblProductRangeName.AutoSize = True
        Me.lblProductRangeName.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductRangeName.Location = New System.Drawing.Point(128, 206)
        Me.lblProductRangeName.Name = "lblProductRangeName"
        Me.lblProductRangeName.Size = New System.Drawing.Size(189, 26)
        Me.lblProductRangeName.TabIndex = 0
        Me.lblProductRangeName.Text = "Product Range Name"
        '
        'lblProductName
        '
        Me.lblProductName.AutoSize = True
        Me.lblProductName.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductName.Location = New System.Drawing.Point(114, 172)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(246, 42)
        Me.lblProductName.TabIndex = 0
        Me.lblProductName.Text = "Product Name"
        '
        'lblProductStrapLine
        '
        Me.lblProductStrapLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProductStrapLine.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductStrapLine.Location = New System.Drawing.Point(96, 137)
        Me.lblProductStrapLine.Name = "lblProductStrapLine"
        Me.lblProductStrapLine.Size = New System.Drawing.Size(320, 16)
        Me.lblProductStrapLine.TabIndex = 0
        Me.lblProductStrapLine.Text = "Product Strap Line"
        Me.lblProductStrapLine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.Location = New System.Drawing.Point(96, 32)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(52, 17)
        Me.lblCopyright.TabIndex = 0
        Me.lblCopyright.Text = "Copyright"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.DimGray
        Me.lblVersion.Location = New System.Drawing.Point(368, 173)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(28, 19)
        Me.lblVersion.TabIndex = 0
        Me.lblVersion.Text = "Ver"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLicenseKey
        '
        Me.lblLicenseKey.AutoSize = True
        Me.lblLicenseKey.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseKey.Location = New System.Drawing.Point(96, 94)
        Me.lblLicenseKey.Name = "lblLicenseKey"
        Me.lblLicenseKey.Size = New System.Drawing.Size(63, 17)
        Me.lblLicenseKey.TabIndex = 0
        Me.lblLicenseKey.Text = "License Key"
        '
        'lblRegisteredUser
        '
        Me.lblRegisteredUser.AutoSize = True
        Me.lblRegisteredUser.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegisteredUser.Location = New System.Drawing.Point(96, 78)
        Me.lblRegisteredUser.Name = "lblRegisteredUser"
        Me.lblRegisteredUser.Size = New System.Drawing.Size(83, 17)
        Me.lblRegisteredUser.TabIndex = 0
        Me.lblRegisteredUser.Text = "Registered User"
        '
        'picAppIcon
        '
        Me.picAppIcon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picAppIcon.Image = CType(tResources.GetObject("picAppIcon.Image"), System.Drawing.Image)
        Me.picAppIcon.Location = New System.Drawing.Point(57, 180)
        Me.picAppIcon.Name = "picAppIcon"
        Me.picAppIcon.Size = New System.Drawing.Size(48, 48)
        Me.picAppIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picAppIcon.TabIndex = 3
        Me.picAppIcon.TabStop = False
        '
        'pnlPanel3
        '
        Me.pnlPanel3.BackColor = System.Drawing.Color.Black
        Me.pnlPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPanel3.Location = New System.Drawing.Point(2, 0)
        Me.pnlPanel3.Name = "pnlPanel3"
        Me.pnlPanel3.Size = New System.Drawing.Size(428, 2)
        Me.pnlPanel3.TabIndex = 4
        '
        'pnlPanel4
        '
        Me.pnlPanel4.BackColor = System.Drawing.Color.Black
        Me.pnlPanel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlPanel4.Location = New System.Drawing.Point(2, 246)
        Me.pnlPanel4.Name = "pnlPanel4"
        Me.pnlPanel4.Size = New System.Drawing.Size(428, 2)
        Me.pnlPanel4.TabIndex = 5
        '
        'pnlPanel5
        '
        Me.pnlPanel5.BackColor = System.Drawing.Color.Black
        Me.pnlPanel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlPanel5.Location = New System.Drawing.Point(0, 0)
        Me.pnlPanel5.Name = "pnlPanel5"
        Me.pnlPanel5.Size = New System.Drawing.Size(2, 248)
        Me.pnlPanel5.TabIndex = 6
        '
        'pnlPanel6
        '
        Me.pnlPanel6.BackColor = System.Drawing.Color.Black
        Me.pnlPanel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlPanel6.Location = New System.Drawing.Point(430, 0)
        Me.pnlPanel6.Name = "pnlPanel6"
        Me.pnlPanel6.Size = New System.Drawing.Size(2, 248)
        Me.pnlPanel6.TabIndex = 7
        '
        'lblRegisteredTo
        '
        Me.lblRegisteredTo.AutoSize = True
        Me.lblRegisteredTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegisteredTo.Location = New System.Drawing.Point(96, 56)
        Me.lblRegisteredTo.Name = "lblRegisteredTo"
        Me.lblRegisteredTo.Size = New System.Drawing.Size(77, 17)
        Me.lblRegisteredTo.TabIndex = 0
        Me.lblRegisteredTo.Text = "Registered To:"
        '
        'pnlPanel7
        '
        Me.pnlPanel7.BackColor = System.Drawing.Color.Black
        Me.pnlPanel7.Location = New System.Drawing.Point(96, 72)
        Me.pnlPanel7.Name = "pnlPanel7"
        Me.pnlPanel7.Size = New System.Drawing.Size(168, 1)
        Me.pnlPanel7.TabIndex = 8
        '
        'pnlSide
        '
        Me.pnlSide.Location = New System.Drawing.Point(24, 0)
        Me.pnlSide.Name = "pnlSide"
        Me.pnlSide.Size = New System.Drawing.Size(56, 248)
        Me.pnlSide.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlSide.Style.BackColor1.Color = System.Drawing.Color.Gold
        Me.pnlSide.Style.BackColor2.Color = System.Drawing.Color.Khaki
        Me.pnlSide.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlSide.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlSide.Style.GradientAngle = 90
        Me.pnlSide.TabIndex = 11
        '
        'lblBuild
        '
        Me.lblBuild.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuild.ForeColor = System.Drawing.Color.DarkGray
        Me.lblBuild.Location = New System.Drawing.Point(344, 224)
        Me.lblBuild.Name = "lblBuild"
        Me.lblBuild.Size = New System.Drawing.Size(80, 19)
        Me.lblBuild.TabIndex = 0
        Me.lblBuild.Text = "Build"
        Me.lblBuild.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlPanel2
        '
        Me.pnlPanel2.Location = New System.Drawing.Point(0, 160)
        Me.pnlPanel2.Name = "pnlPanel2"
        Me.pnlPanel2.Size = New System.Drawing.Size(432, 8)
        Me.pnlPanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlPanel2.Style.BackColor1.Color = System.Drawing.Color.Gray
        Me.pnlPanel2.Style.BackColor2.Color = System.Drawing.Color.White
        Me.pnlPanel2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlPanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlPanel2.TabIndex = 11
        '
        'Splash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(432, 248)
        Me.Controls.Add(Me.pnlPanel3)
        Me.Controls.Add(Me.pnlPanel4)
        Me.Controls.Add(Me.pnlPanel5)
        Me.Controls.Add(Me.pnlPanel6)
        Me.Controls.Add(Me.pnlPanel2)
        Me.Controls.Add(Me.picAppIcon)
        Me.Controls.Add(Me.pnlPanel7)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Controls.Add(Me.lblProductRangeName)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblLicenseKey)
        Me.Controls.Add(Me.lblRegisteredUser)
        Me.Controls.Add(Me.lblRegisteredTo)
        Me.Controls.Add(Me.lblProductStrapLine)
        Me.Controls.Add(Me.pnlSide)
        Me.Controls.Add(Me.lblBuild)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "Splash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Splash"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class

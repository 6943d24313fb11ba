Option Explicit On 
Option Strict On
Namespace Properties.Display

    Partial Class Formatting
        Inherits System.Windows.Forms.UserControl

        'UserControl overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        Friend WithEvents grpPanelProperties As System.Windows.Forms.GroupBox
        Friend WithEvents chkEnableFormatting As System.Windows.Forms.CheckBox
        Friend WithEvents grdFormats As Zeus_UI_Comp.Ex_DataGrid
        Friend WithEvents btnDropDown As System.Windows.Forms.Button
        Friend WithEvents lstDropDown As System.Windows.Forms.ListBox

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Formatting))
            Me.grpPanelProperties = New System.Windows.Forms.GroupBox
            Me.grdFormats = New Zeus_UI_Comp.Ex_DataGrid
            Me.chkEnableFormatting = New System.Windows.Forms.CheckBox
            Me.btnDropDown = New System.Windows.Forms.Button
            Me.lstDropDown = New System.Windows.Forms.ListBox
            Me.grpPanelProperties.SuspendLayout()
            CType(Me.grdFormats, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'grpPanelProperties
            '
            Me.grpPanelProperties.Controls.Add(Me.btnDropDown)
            Me.grpPanelProperties.Controls.Add(Me.lstDropDown)
            Me.grpPanelProperties.Controls.Add(Me.grdFormats)
            Me.grpPanelProperties.Controls.Add(Me.chkEnableFormatting)
            Me.grpPanelProperties.Dock = System.Windows.Forms.DockStyle.Fill
            Me.grpPanelProperties.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.grpPanelProperties.Location = New System.Drawing.Point(0, 0)
            Me.grpPanelProperties.Name = "grpPanelProperties"
            Me.grpPanelProperties.Size = New System.Drawing.Size(304, 320)
            Me.grpPanelProperties.TabIndex = 8
            Me.grpPanelProperties.TabStop = False
            Me.grpPanelProperties.Text = "Conditional Formatting Properties"
            '
            'grdFormats
            '
            Me.grdFormats.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
            Me.grdFormats.BackgroundColor = System.Drawing.SystemColors.Window
            Me.grdFormats.CaptionVisible = False
            Me.grdFormats.DataMember = ""
            Me.grdFormats.HeaderForeColor = System.Drawing.SystemColors.ControlText
            Me.grdFormats.Location = New System.Drawing.Point(16, 24)
            Me.grdFormats.Name = "grdFormats"
            Me.grdFormats.ParentRowsVisible = False
            Me.grdFormats.RowHeadersVisible = False
            Me.grdFormats.Size = New System.Drawing.Size(272, 256)
            Me.grdFormats.TabIndex = 1
            '
            'chkEnableFormatting
            '
            Me.chkEnableFormatting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.chkEnableFormatting.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.chkEnableFormatting.Location = New System.Drawing.Point(16, 288)
            Me.chkEnableFormatting.Name = "chkEnableFormatting"
            Me.chkEnableFormatting.Size = New System.Drawing.Size(176, 24)
            Me.chkEnableFormatting.TabIndex = 0
            Me.chkEnableFormatting.Text = "Enable Conditional Formatting"
            '
            'btnDropDown
            '
            Me.btnDropDown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Me.btnDropDown.Image = CType(resources.GetObject("btnDropDown.Image"), System.Drawing.Image)
            Me.btnDropDown.Location = New System.Drawing.Point(256, 192)
            Me.btnDropDown.Name = "btnDropDown"
            Me.btnDropDown.Size = New System.Drawing.Size(16, 16)
            Me.btnDropDown.TabIndex = 11
            Me.btnDropDown.TabStop = False
            Me.btnDropDown.Visible = False
            '
            'lstDropDown
            '
            Me.lstDropDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.lstDropDown.Location = New System.Drawing.Point(168, 208)
            Me.lstDropDown.Name = "lstDropDown"
            Me.lstDropDown.Size = New System.Drawing.Size(104, 54)
            Me.lstDropDown.TabIndex = 12
            Me.lstDropDown.TabStop = False
            Me.lstDropDown.Visible = False
            '
            'Formatting
            '
            Me.Controls.Add(Me.grpPanelProperties)
            Me.Name = "Formatting"
            Me.Size = New System.Drawing.Size(304, 320)
            Me.grpPanelProperties.ResumeLayout(False)
            CType(Me.grdFormats, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

    End Class

End Namespace

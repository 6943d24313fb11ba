Namespace Properties.Display.Actions
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangeDataItem
#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cboSource = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboChannel = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboDataItem = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboLabel = New System.Windows.Forms.ComboBox
        Me.cboSDI = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboValue = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboSet = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'cboSource
        '
        Me.cboSource.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSource.Items.AddRange(New Object() {"A429 Tx Channel"})
        Me.cboSource.Location = New System.Drawing.Point(64, 8)
        Me.cboSource.Name = "cboSource"
        Me.cboSource.Size = New System.Drawing.Size(176, 21)
        Me.cboSource.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Source:"
        '
        'cboChannel
        '
        Me.cboChannel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChannel.Location = New System.Drawing.Point(64, 32)
        Me.cboChannel.Name = "cboChannel"
        Me.cboChannel.Size = New System.Drawing.Size(176, 21)
        Me.cboChannel.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Channel:"
        '
        'cboDataItem
        '
        Me.cboDataItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDataItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataItem.Location = New System.Drawing.Point(64, 104)
        Me.cboDataItem.Name = "cboDataItem"
        Me.cboDataItem.Size = New System.Drawing.Size(176, 21)
        Me.cboDataItem.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Data Item:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Label:"
        '
        'cboLabel
        '
        Me.cboLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLabel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLabel.Location = New System.Drawing.Point(64, 56)
        Me.cboLabel.Name = "cboLabel"
        Me.cboLabel.Size = New System.Drawing.Size(176, 21)
        Me.cboLabel.TabIndex = 0
        '
        'cboSDI
        '
        Me.cboSDI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSDI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSDI.Location = New System.Drawing.Point(64, 80)
        Me.cboSDI.Name = "cboSDI"
        Me.cboSDI.Size = New System.Drawing.Size(176, 21)
        Me.cboSDI.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "SDI:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 139)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Value:"
        '
        'cboValue
        '
        Me.cboValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboValue.Location = New System.Drawing.Point(64, 136)
        Me.cboValue.Name = "cboValue"
        Me.cboValue.Size = New System.Drawing.Size(176, 21)
        Me.cboValue.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 163)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Set:"
        '
        'cboSet
        '
        Me.cboSet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSet.Location = New System.Drawing.Point(64, 160)
        Me.cboSet.Name = "cboSet"
        Me.cboSet.Size = New System.Drawing.Size(176, 21)
        Me.cboSet.TabIndex = 0
        '
        'ChangeDataItem
        '
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboSource)
        Me.Controls.Add(Me.cboChannel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboDataItem)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboLabel)
        Me.Controls.Add(Me.cboSDI)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboValue)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cboSet)
        Me.Name = "ChangeDataItem"
        Me.Size = New System.Drawing.Size(248, 208)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboSource As System.Windows.Forms.ComboBox
    Friend WithEvents cboSDI As System.Windows.Forms.ComboBox
    Friend WithEvents cboDataItem As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboLabel As System.Windows.Forms.ComboBox
    Friend WithEvents cboChannel As System.Windows.Forms.ComboBox
    Friend WithEvents cboValue As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboSet As System.Windows.Forms.ComboBox
End Class
End Namespace

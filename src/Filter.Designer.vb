<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Filter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lstFilter As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents cboChannel As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstFilter = New System.Windows.Forms.CheckedListBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.cboChannel = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkCheckAll = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'lstFilter
        '
        Me.lstFilter.CheckOnClick = True
        Me.lstFilter.Location = New System.Drawing.Point(16, 40)
        Me.lstFilter.MultiColumn = True
        Me.lstFilter.Name = "lstFilter"
        Me.lstFilter.Size = New System.Drawing.Size(264, 199)
        Me.lstFilter.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(200, 248)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 17
        Me.btnOK.Text = "OK"
        '
        'cboChannel
        '
        Me.cboChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChannel.Location = New System.Drawing.Point(72, 8)
        Me.cboChannel.Name = "cboChannel"
        Me.cboChannel.Size = New System.Drawing.Size(208, 21)
        Me.cboChannel.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Channel:"
        '
        'chkCheckAll
        '
        Me.chkCheckAll.Checked = True
        Me.chkCheckAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCheckAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCheckAll.Location = New System.Drawing.Point(16, 248)
        Me.chkCheckAll.Name = "chkCheckAll"
        Me.chkCheckAll.Size = New System.Drawing.Size(80, 24)
        Me.chkCheckAll.TabIndex = 20
        Me.chkCheckAll.Text = "Check All"
        Me.chkCheckAll.ThreeState = True
        '
        'Filter
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 280)
        Me.Controls.Add(Me.chkCheckAll)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboChannel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lstFilter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Filter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "<DataBus> Filter"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkCheckAll As System.Windows.Forms.CheckBox
End Class

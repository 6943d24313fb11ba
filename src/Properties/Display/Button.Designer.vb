Namespace Properties.Display
Partial Class Button
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    Friend WithEvents grpActions As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents optShift As System.Windows.Forms.RadioButton
    Friend WithEvents optCtrl As System.Windows.Forms.RadioButton
    Friend WithEvents optAlt As System.Windows.Forms.RadioButton
    Friend WithEvents cboHotKey As System.Windows.Forms.ComboBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lstActions As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.grpActions = New System.Windows.Forms.GroupBox()
        Me.optShift = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboHotKey = New System.Windows.Forms.ComboBox()
        Me.optCtrl = New System.Windows.Forms.RadioButton()
        Me.optAlt = New System.Windows.Forms.RadioButton()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.lstActions = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.grpActions.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpActions
        '
        Me.grpActions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpActions.Controls.Add(Me.optShift)
        Me.grpActions.Controls.Add(Me.Label3)
        Me.grpActions.Controls.Add(Me.cboHotKey)
        Me.grpActions.Controls.Add(Me.optCtrl)
        Me.grpActions.Controls.Add(Me.optAlt)
        Me.grpActions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpActions.Location = New System.Drawing.Point(0, 0)
        Me.grpActions.Name = "grpActions"
        Me.grpActions.Size = New System.Drawing.Size(296, 56)
        Me.grpActions.TabIndex = 0
        Me.grpActions.TabStop = False
        Me.grpActions.Text = "Button Properties"
        '
        'optShift
        '
        Me.optShift.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optShift.Location = New System.Drawing.Point(144, 24)
        Me.optShift.Name = "optShift"
        Me.optShift.Size = New System.Drawing.Size(48, 24)
        Me.optShift.TabIndex = 1
        Me.optShift.Text = "Shift"
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(16, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Hot Key:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboHotKey
        '
        Me.cboHotKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHotKey.Items.AddRange(New Object() {"(none)", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12"})
        Me.cboHotKey.Location = New System.Drawing.Point(80, 24)
        Me.cboHotKey.Name = "cboHotKey"
        Me.cboHotKey.Size = New System.Drawing.Size(56, 21)
        Me.cboHotKey.TabIndex = 0
        '
        'optCtrl
        '
        Me.optCtrl.Checked = True
        Me.optCtrl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optCtrl.Location = New System.Drawing.Point(192, 24)
        Me.optCtrl.Name = "optCtrl"
        Me.optCtrl.Size = New System.Drawing.Size(48, 24)
        Me.optCtrl.TabIndex = 2
        Me.optCtrl.TabStop = True
        Me.optCtrl.Text = "Ctrl"
        '
        'optAlt
        '
        Me.optAlt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optAlt.Location = New System.Drawing.Point(240, 24)
        Me.optAlt.Name = "optAlt"
        Me.optAlt.Size = New System.Drawing.Size(48, 24)
        Me.optAlt.TabIndex = 3
        Me.optAlt.Text = "Alt"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAdd.Location = New System.Drawing.Point(216, 144)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(64, 23)
        Me.btnAdd.TabIndex = 9
        Me.btnAdd.Text = "Add..."
        '
        'lstActions
        '
        Me.lstActions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstActions.IntegralHeight = False
        Me.lstActions.Location = New System.Drawing.Point(16, 24)
        Me.lstActions.Name = "lstActions"
        Me.lstActions.Size = New System.Drawing.Size(264, 112)
        Me.lstActions.TabIndex = 29
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lstActions)
        Me.GroupBox1.Controls.Add(Me.btnAdd)
        Me.GroupBox1.Controls.Add(Me.btnEdit)
        Me.GroupBox1.Controls.Add(Me.btnDelete)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(0, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 176)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Button Actions"
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEdit.Location = New System.Drawing.Point(144, 144)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(64, 23)
        Me.btnEdit.TabIndex = 9
        Me.btnEdit.Text = "Edit..."
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelete.Location = New System.Drawing.Point(72, 144)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(64, 23)
        Me.btnDelete.TabIndex = 9
        Me.btnDelete.Text = "Delete"
        '
        'Button
        '
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpActions)
        Me.Name = "Button"
        Me.Size = New System.Drawing.Size(296, 240)
        Me.grpActions.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace

Namespace Properties.Display.Actions
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangePageItem
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboItem As System.Windows.Forms.ComboBox
    Friend WithEvents chkShow As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboItem = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkShow = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cboItem
        '
        Me.cboItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItem.Location = New System.Drawing.Point(64, 8)
        Me.cboItem.Name = "cboItem"
        Me.cboItem.Size = New System.Drawing.Size(176, 21)
        Me.cboItem.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Item:"
        '
        'chkShow
        '
        Me.chkShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShow.Location = New System.Drawing.Point(64, 32)
        Me.chkShow.Name = "chkShow"
        Me.chkShow.Size = New System.Drawing.Size(16, 24)
        Me.chkShow.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Show:"
        '
        'ChangePageItem
        '
        Me.Controls.Add(Me.chkShow)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboItem)
        Me.Controls.Add(Me.Label2)
        Me.Name = "ChangePageItem"
        Me.Size = New System.Drawing.Size(248, 208)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace

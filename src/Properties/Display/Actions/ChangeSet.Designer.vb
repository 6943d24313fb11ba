Namespace Properties.Display.Actions
Partial Public Class ChangeSet
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboSource As System.Windows.Forms.ComboBox
    Friend WithEvents cboChannel As System.Windows.Forms.ComboBox
    Friend WithEvents cboSet As System.Windows.Forms.ComboBox
    Friend WithEvents cboRT As System.Windows.Forms.ComboBox
    Friend WithEvents optMakeActive As System.Windows.Forms.RadioButton
    Friend WithEvents optReset As System.Windows.Forms.RadioButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cboSource = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboChannel = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboSet = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboRT = New System.Windows.Forms.ComboBox
        Me.optMakeActive = New System.Windows.Forms.RadioButton
        Me.optReset = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'cboSource
        '
        Me.cboSource.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSource.Items.AddRange(New Object() {"A429 Tx Channel", "A717 Tx Channel", "M1553 Bus Controller", "M1553 RT Emulator"})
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
        'cboSet
        '
        Me.cboSet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSet.Location = New System.Drawing.Point(64, 80)
        Me.cboSet.Name = "cboSet"
        Me.cboSet.Size = New System.Drawing.Size(176, 21)
        Me.cboSet.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Set:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "RT:"
        '
        'cboRT
        '
        Me.cboRT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboRT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRT.Location = New System.Drawing.Point(64, 56)
        Me.cboRT.Name = "cboRT"
        Me.cboRT.Size = New System.Drawing.Size(176, 21)
        Me.cboRT.TabIndex = 0
        '
        'optMakeActive
        '
        Me.optMakeActive.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optMakeActive.Location = New System.Drawing.Point(24, 112)
        Me.optMakeActive.Name = "optMakeActive"
        Me.optMakeActive.TabIndex = 3
        Me.optMakeActive.Text = "Make Active"
        '
        'optReset
        '
        Me.optReset.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optReset.Location = New System.Drawing.Point(24, 136)
        Me.optReset.Name = "optReset"
        Me.optReset.TabIndex = 2
        Me.optReset.Text = "Reset"
        '
        'ChangeSet
        '
        Me.Controls.Add(Me.optMakeActive)
        Me.Controls.Add(Me.optReset)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboSource)
        Me.Controls.Add(Me.cboChannel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboSet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboRT)
        Me.Name = "ChangeSet"
        Me.Size = New System.Drawing.Size(248, 208)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace

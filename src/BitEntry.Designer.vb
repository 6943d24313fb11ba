Partial Class BitEntry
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblBitFieldLabel As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        If BitEntry.ToolTip Is Nothing Then BitEntry.ToolTip = New System.Windows.Forms.ToolTip()
        Me.lblBitFieldLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblBitFieldLabel
        '
        Me.lblBitFieldLabel.Location = New System.Drawing.Point(16, 8)
        Me.lblBitFieldLabel.Name = "lblBitFieldLabel"
        Me.lblBitFieldLabel.Size = New System.Drawing.Size(72, 16)
        Me.lblBitFieldLabel.TabIndex = 0
        Me.lblBitFieldLabel.Text = "BitFieldLabel"
        Me.lblBitFieldLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBitFieldLabel.Visible = False
        '
        'BitEntry
        '
        Me.Controls.Add(Me.lblBitFieldLabel)
        Me.Name = "BitEntry"
        Me.Size = New System.Drawing.Size(368, 40)
        Me.ResumeLayout(False)

        ToolTip.ReshowDelay = 1000
        ToolTip.InitialDelay = 1000
    End Sub

    Friend Shared WithEvents ToolTip As System.Windows.Forms.ToolTip

End Class

Namespace Properties.Display.Actions
Partial Class SetLogging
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

    Friend WithEvents optStart As System.Windows.Forms.RadioButton
    Friend WithEvents optStop As System.Windows.Forms.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.optStart = New System.Windows.Forms.RadioButton()
        Me.optStop = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'optStart
        '
        Me.optStart.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optStart.Location = New System.Drawing.Point(32, 8)
        Me.optStart.Name = "optStart"
        Me.optStart.TabIndex = 0
        Me.optStart.Text = "Start Logging"
        '
        'optStop
        '
        Me.optStop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optStop.Location = New System.Drawing.Point(32, 32)
        Me.optStop.Name = "optStop"
        Me.optStop.TabIndex = 0
        Me.optStop.Text = "Stop Logging"
        '
        'SetLogging
        '
        Me.Controls.Add(Me.optStart)
        Me.Controls.Add(Me.optStop)
        Me.Name = "SetLogging"
        Me.Size = New System.Drawing.Size(248, 208)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace

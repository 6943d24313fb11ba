Partial Public Class Processing
    Inherits System.Windows.Forms.Form

    Friend WithEvents pgbProcess As System.Windows.Forms.ProgressBar
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblProcess As System.Windows.Forms.Label
    Friend WithEvents chkOpenOutput As System.Windows.Forms.CheckBox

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pgbProcess = New System.Windows.Forms.ProgressBar
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblProcess = New System.Windows.Forms.Label
        Me.chkOpenOutput = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'pgbProcess
        '
        Me.pgbProcess.Location = New System.Drawing.Point(8, 24)
        Me.pgbProcess.Name = "pgbProcess"
        Me.pgbProcess.Size = New System.Drawing.Size(432, 23)
        Me.pgbProcess.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(360, 56)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "&Cancel"
        '
        'lblProcess
        '
        Me.lblProcess.AutoSize = True
        Me.lblProcess.Location = New System.Drawing.Point(8, 8)
        Me.lblProcess.Name = "lblProcess"
        Me.lblProcess.Size = New System.Drawing.Size(122, 16)
        Me.lblProcess.TabIndex = 16
        Me.lblProcess.Text = "Initialising conversion..."
        '
        'chkOpenOutput
        '
        Me.chkOpenOutput.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOpenOutput.Location = New System.Drawing.Point(8, 61)
        Me.chkOpenOutput.Name = "chkOpenOutput"
        Me.chkOpenOutput.Size = New System.Drawing.Size(296, 16)
        Me.chkOpenOutput.TabIndex = 17
        Me.chkOpenOutput.Text = "Open output in associated XML viewer when complete"
        '
        'Processing
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(450, 90)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkOpenOutput)
        Me.Controls.Add(Me.lblProcess)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.pgbProcess)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Processing"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub

End Class

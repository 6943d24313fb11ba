Namespace Properties.Display.Actions
    Partial Public Class Execute
        Inherits System.Windows.Forms.UserControl

        Friend WithEvents btnCommand As System.Windows.Forms.Button
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents txtCommand As System.Windows.Forms.TextBox

        Overrides Overloads Protected Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub


#Region " Windows Form Designer generated code "

        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.txtCommand = New System.Windows.Forms.TextBox()
            Me.btnCommand = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            '
            'Label1
            '
            Me.Label1.Location = New System.Drawing.Point(8, 11)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(56, 16)
            Me.Label1.TabIndex = 1
            Me.Label1.Text = "Cmd:"
            '
            'txtCommand
            '
            Me.txtCommand.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.txtCommand.Location = New System.Drawing.Point(56, 8)
            Me.txtCommand.Name = "txtCommand"
            Me.txtCommand.Size = New System.Drawing.Size(160, 20)
            Me.txtCommand.TabIndex = 2
            Me.txtCommand.Text = ""
            '
            'btnCommand
            '
            Me.btnCommand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btnCommand.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.btnCommand.Location = New System.Drawing.Point(216, 7)
            Me.btnCommand.Name = "btnCommand"
            Me.btnCommand.Size = New System.Drawing.Size(23, 22)
            Me.btnCommand.TabIndex = 3
            Me.btnCommand.Text = "..."
            '
            'Execute
            '
            Me.Controls.Add(Me.btnCommand)
            Me.Controls.Add(Me.txtCommand)
            Me.Controls.Add(Me.Label1)
            Me.Name = "Execute"
            Me.Size = New System.Drawing.Size(248, 208)
            Me.ResumeLayout(False)

        End Sub

#End Region

    End Class
End Namespace

Namespace Properties.Display.Actions
    Partial Public Class GotoPage
        Inherits System.Windows.Forms.UserControl

        Friend WithEvents cboGroup As System.Windows.Forms.ComboBox
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents cboPage As System.Windows.Forms.ComboBox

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
            Me.cboGroup = New System.Windows.Forms.ComboBox()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.cboPage = New System.Windows.Forms.ComboBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.SuspendLayout()
            '
            'cboGroup
            '
            Me.cboGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.cboGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboGroup.Location = New System.Drawing.Point(64, 8)
            Me.cboGroup.Name = "cboGroup"
            Me.cboGroup.Size = New System.Drawing.Size(176, 21)
            Me.cboGroup.TabIndex = 0
            '
            'Label1
            '
            Me.Label1.Location = New System.Drawing.Point(8, 11)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(48, 16)
            Me.Label1.TabIndex = 1
            Me.Label1.Text = "Group:"
            '
            'cboPage
            '
            Me.cboPage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.cboPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboPage.Location = New System.Drawing.Point(64, 32)
            Me.cboPage.Name = "cboPage"
            Me.cboPage.Size = New System.Drawing.Size(176, 21)
            Me.cboPage.TabIndex = 0
            '
            'Label2
            '
            Me.Label2.Location = New System.Drawing.Point(8, 35)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(56, 16)
            Me.Label2.TabIndex = 1
            Me.Label2.Text = "Page:"
            '
            'GotoPage
            '
            Me.Controls.Add(Me.Label1)
            Me.Controls.Add(Me.cboGroup)
            Me.Controls.Add(Me.cboPage)
            Me.Controls.Add(Me.Label2)
            Me.Name = "GotoPage"
            Me.Size = New System.Drawing.Size(248, 208)
            Me.ResumeLayout(False)

        End Sub

#End Region

    End Class
End Namespace

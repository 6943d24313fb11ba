Namespace Display.Controls

    Partial Public MustInherit Class Base

        Inherits System.Windows.Forms.UserControl

        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.Name = "Base"
            Me.Size = New System.Drawing.Size(256, 96)
        End Sub

    End Class

End Namespace

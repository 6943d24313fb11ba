' A user control that wraps a comment text box, exposing its text as a property and passing focus
' on to it.
Namespace Properties
Partial Public Class Notes
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Reads and writes the text box directly, so the control keeps no separate copy of the
    ''' comment.
    ''' </summary>
    Public Property Comment() As String
        Get
            Return Me.txtComment.Text
        End Get
        Set(ByVal Value As String)
            Me.txtComment.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' When the control itself gets focus, it hands focus to the text box so typing goes there.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        Me.txtComment.Focus()
    End Sub


End Class
End Namespace

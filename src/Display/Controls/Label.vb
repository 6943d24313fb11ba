' Label control built on the shared Base control that paints its text with ForeColor inside
' _TextRect, using _StringFormat. It supports in-place editing: EditStart overlays a borderless
' multiline TextBox on the whole label, and EditEnd copies the typed text to both _PageItem and
' the label and then disposes the box. Pressing Enter or moving focus away from the box ends the
' edit.
Namespace Display.Controls

  Public Class Label
    Inherits Zeus_UI_Comp.Display.Controls.Base

#Region " Private Variables "

    Private _EditTextBox As Windows.Forms.TextBox

#End Region

#Region " Constructors "

    ''' <summary>
    ''' The label cannot take focus at runtime, starts with a transparent background and no border,
    ''' and can be resized in both directions.
    ''' </summary>
    Public Sub New()
      MyBase.new()
      With Me
        .SetStyle(ControlStyles.ContainerControl, False)
        .SetStyle(ControlStyles.Selectable, True)

        .BackColor = Color.Transparent
        .BorderWidth = 0
        .Text = "Label"

        ._ResizeAllowed = RESIZE_TYPE.BOTH
        ._AcceptsRuntimeFocus = False
      End With
    End Sub

#End Region

#Region " Public Functions "

    Public Overrides Sub Clear()
      'derived from the base control.
      'no need to clear a label.
    End Sub

    Public Overrides Sub RefreshValue(ByVal DisplayErrorFlag As Boolean, Optional ByVal TimeTicks As Long = 0)
      'derived from the base control.
      'no need to refresh a label on startup.
    End Sub

    Public Sub EditStart()
      _EditTextBox = New Windows.Forms.TextBox()
      Dim ColorTemp As Color
      With _EditTextBox
        .Font = Me.Font
        .ForeColor = Me.ForeColor
        ColorTemp = Me.BackColor
        ' A transparent editor background is replaced with white so the text box is drawn opaque
        ' over the label.
        If (ColorTemp.Equals(Color.Transparent)) Then
          .BackColor = Color.White
        Else
          .BackColor = Me.BackColor
        End If
        .BorderStyle = BorderStyle.None
        .Top = 0
        .Left = 0
        .Height = Me.Height
        .Width = Me.Width
        .Text = Me.Text
        .Multiline = True

        Select Case _StringFormat.Alignment
          Case StringAlignment.Near : .TextAlign = HorizontalAlignment.Left
          Case StringAlignment.Far : .TextAlign = HorizontalAlignment.Right
          Case StringAlignment.Center : .TextAlign = HorizontalAlignment.Center
        End Select
        ' Selecting all of the text means typing replaces the current caption.
        .SelectAll()
      End With
      AddHandler _EditTextBox.KeyPress, AddressOf EditTextBox_KeyPress
      AddHandler _EditTextBox.LostFocus, AddressOf EditTextBox_LostFocus
      Me.Controls.Add(_EditTextBox)
      _EditTextBox.Focus()
    End Sub

    Public Sub EditEnd()
      If Not _EditTextBox Is Nothing Then
        _PageItem.Text = _EditTextBox.Text
        Me.Text = _EditTextBox.Text
        ' The box is hidden before focus moves back to the label, so the LostFocus this triggers
        ' fails its Visible check and does not call EditEnd a second time.
        _EditTextBox.Visible = False
        Try
          Me.Focus()
          Me.Controls.Remove(_EditTextBox)
        Catch ex As Exception
        End Try
        _EditTextBox.Dispose()
        ' Clearing the field makes any later EditEnd call do nothing.
        _EditTextBox = Nothing
      End If
    End Sub

#End Region

#Region " Private Functions "

    Private Sub EditTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
      If (_EditTextBox.Visible = True) Then
        EditEnd()
      End If
    End Sub

    Private Sub EditTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
      ' Enter is swallowed so the multiline box does not insert a line break. Moving focus to the
      ' label raises LostFocus, which commits the edit.
      If (e.KeyChar = vbCr) Then
        e.Handled = True
        Me.Focus()
      End If
    End Sub

    Protected Overrides Sub Resized()
      'derived from the base control.
    End Sub

    Protected Overrides Sub OnInvalidate()
      Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
      Dim g As Graphics = e.Graphics

      'Draw base class features id any
      PaintBase(e.Graphics)
      UpdateTextOrigin()

      'Draw Label text
      Using TextBrush As New SolidBrush(Me.ForeColor)
        ' The brush is created and disposed on every paint, after the base features have been
        ' drawn.
        g.DrawString(Me.Text, Me.Font, TextBrush, _TextRect, _StringFormat)
      End Using

      g = Nothing
    End Sub

#End Region

  End Class

End Namespace

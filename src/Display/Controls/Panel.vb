' Provides a bordered container control that groups other page controls and draws its own caption
' text. It has no data binding: RefreshValue does nothing, and Clear passes the request down to
' each child control.
Namespace Display.Controls

    Public Class Panel : Inherits Base

        ' ******************************************************************************
        ' Public constructor
        ' ******************************************************************************
        Public Sub New()
            With Me
                .SetStyle(ControlStyles.Selectable, True)
                ' Marked as a container so page controls can be placed inside it; unlike the data
                ' controls it does not take focus at run time.
                .SetStyle(ControlStyles.ContainerControl, True)

                .BackColor = Color.Transparent
                .BorderWidth = 1
                .Text = ""
                ._ResizeAllowed = RESIZE_TYPE.BOTH
                ._AcceptsRuntimeFocus = False
            End With
        End Sub

        ' ******************************************************************************
        ' Clear - Clear Control Display
        ' ******************************************************************************
        Public Overrides Sub Clear()
            ' Each child is converted to Base as the loop runs, so every child of a panel must
            ' derive from Base or the loop throws InvalidCastException.
            For Each SubControl As Base In Controls
                SubControl.Clear()
            Next
        End Sub

        ' ******************************************************************************
        ' RefreshValue - The controls value is updated here
        ' ******************************************************************************
        Public Overrides Sub RefreshValue(ByVal DisplayErrorFlag As Boolean, Optional ByVal TimeTicks As Long = 0)

        End Sub

        ' ******************************************************************************
        ' Protected Overloaded methods
        ' ******************************************************************************
        Protected Overrides Sub Resized()

        End Sub

        Protected Overrides Sub OnInvalidate()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            With e.Graphics
                ' Paint background
                PaintBase(e.Graphics)

                ' Adjust the text rectangle according to the current alignment settings
                UpdateTextOrigin()

                ' Draw text
                Using TextBrush As New SolidBrush(ForeColor)
                    ' The text is drawn after the background so it sits on top, using the
                    ' rectangle UpdateTextOrigin has just laid out for the current alignment.
                    .DrawString(Text, Font, TextBrush, _TextRect, _StringFormat)
                End Using
            End With
        End Sub

    End Class

End Namespace

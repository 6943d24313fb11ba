' Draws a push button on top of the shared display-control base. The base draws the border and
' error dot, then the button adds a raised or sunken 3D frame inside the client rectangle, the
' caption placed by the base's alignment, and a focus rectangle inset by 4 pixels. A pressed flag
' is set by mouse down or a Space key down and cleared by the matching up event, only while the
' page is in run mode, and each change repaints through OnInvalidate. The press changes only the
' drawing; this class raises no action, and Clear, RefreshValue and Resized do nothing.
Option Strict On
Option Explicit On 

Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace Display.Controls

    ''' <summary>Button Control</summary>
    Public Class Button

        Inherits Base

        ''' <summary>
        ''' Chooses between the sunken and raised frame; it changes only in run mode.
        ''' </summary>
        Private _Pressed As Boolean = False

        Public Sub New()
            MyBase.New()
            With Me
                ' With ContainerControl off, IsContainer is False, so HasFocus and Locked do not
                ' try to cascade to children.
                .SetStyle(ControlStyles.ContainerControl, False)
                .SetStyle(ControlStyles.Selectable, True)
                .BackColor = System.Drawing.Color.Transparent
                .BorderColor = System.Drawing.Color.Black
                ' Width 0 is within the limit, so the base draws no border and the client
                ' rectangle starts at (1,1), inset only by its extra pixel.
                .BorderWidth = 0
                ._ResizeAllowed = RESIZE_TYPE.BOTH
                ' The field is set directly, skipping the TextAlign setter's repaint;
                ' UpdateTextOrigin applies it at each paint.
                ._TextAlign = ContentAlignment.MiddleCenter
                .Text = "Button"
                ._AcceptsRuntimeFocus = True
            End With
        End Sub

#Region " MUST Override Methods "

        ''' <summary>Clear</summary>
        ''' <remarks>Clears the display</remarks>
        Public Overrides Sub Clear()

        End Sub

        ''' <summary>Refresh Value</summary>
        ''' <remarks>Refreshes display</remarks>
        Public Overrides Sub RefreshValue(ByVal DisplayErrorFlag As Boolean, Optional ByVal TimeTicks As Long = 0)

        End Sub

        ''' <summary>Resized</summary>
        ''' <remarks>Resized</remarks>
        Protected Overrides Sub Resized()

        End Sub

        ''' <summary>OnInvalidate</summary>
        Protected Overrides Sub OnInvalidate()

            ' A repaint is simply queued, and OnPaint rebuilds everything from the current state.
            Me.Invalidate()

        End Sub

#End Region 'Overrides Methods

#Region " Private Methods "

        ''' <summary>OnPaint</summary>
        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            Dim g As Graphics = e.Graphics

            ' The base border and error dot are drawn first, so the 3D frame, text and focus
            ' rectangle are drawn over them.
            MyBase.PaintBase(e.Graphics)

            If _Pressed Then
                ControlPaint.DrawBorder3D(e.Graphics, MyBase._ClientRect, Border3DStyle.Sunken)
            Else
                ControlPaint.DrawBorder3D(e.Graphics, MyBase._ClientRect, Border3DStyle.Raised)
            End If

            ' The string format and text area are recomputed on every paint, so alignment changes
            ' and resizes take effect without any other update.
            MyBase.UpdateTextOrigin()

            If Me.Enabled Then
                Using TextBrush As New SolidBrush(Me.ForeColor)
                    g.DrawString(Me.Text, Me.Font, TextBrush, MyBase._TextRect, MyBase._StringFormat)
                End Using
            Else
                ' When disabled, the caption colour is faded toward the back colour by
                ' [Global].FadeColor.
                Using TextBrush As New SolidBrush([Global].FadeColor(Me.ForeColor, Me.BackColor, 100))
                    g.DrawString(Me.Text, Me.Font, TextBrush, MyBase._TextRect, MyBase._StringFormat)
                End Using
            End If

            ' The 4-pixel offset keeps the focus rectangle inside the 3D frame. Example: an 80x30
            ' button with border 0 has a client rect of (1,1,78,28) and a focus rectangle of
            ' (5,5,70,20).
            MyBase.PaintFocus(e.Graphics, 4)

            g = Nothing

        End Sub

        ''' <summary>Button_MouseDown</summary>
        Private Sub Button_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
            ' Any mouse button presses the button; in design mode the visual state is left alone.
            If Me._Page.EditMode = PAGEEDIT_MODE.RUN Then
                _Pressed = True
                Me.OnInvalidate()
            End If
        End Sub

        ''' <summary>Button_MouseUp</summary>
        Private Sub Button_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
            If Me._Page.EditMode = PAGEEDIT_MODE.RUN Then
                _Pressed = False
                Me.OnInvalidate()
            End If
        End Sub

        ''' <summary>Button_KeyDown</summary>
        Private Sub Button_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
            ' Only Space presses the button from the keyboard. And evaluates both conditions, so
            ' _Page is read for every key.
            If e.KeyCode = Keys.Space And Me._Page.EditMode = PAGEEDIT_MODE.RUN Then
                _Pressed = True
                Me.OnInvalidate()
            End If
        End Sub

        ''' <summary>Button_KeyUp</summary>
        Private Sub Button_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
            ' Releasing Space restores the raised frame, matching the key-down handler.
            If e.KeyCode = Keys.Space And Me._Page.EditMode = PAGEEDIT_MODE.RUN Then
                _Pressed = False
                Me.OnInvalidate()
            End If
        End Sub

#End Region 'Events

    End Class

End Namespace

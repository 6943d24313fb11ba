' Stand-in for the commercial DevComponents.DotNetBar PanelEx, with only the members that the
' project's forms call: a panel that paints its Style's BackColor1 to BackColor2 gradient at the
' Style's GradientAngle. It is not the vendor's control.

Imports System.Drawing.Drawing2D

''' <summary>Parts of a colour scheme that a style colour may follow instead of a fixed colour.</summary>
Public Enum eColorSchemePart
    None
    PanelBorder
    PanelText
End Enum

''' <summary>A style colour: a fixed Color, or a part of the colour scheme.</summary>
Public Class ColorEx
    Public Color As Color = Color.Empty
    Public ColorSchemePart As eColorSchemePart = eColorSchemePart.None
End Class

Public Class ItemStyle
    Public Alignment As StringAlignment = StringAlignment.Near
    Public ReadOnly BackColor1 As New ColorEx
    Public ReadOnly BackColor2 As New ColorEx
    Public ReadOnly BorderColor As New ColorEx
    Public ReadOnly ForeColor As New ColorEx
    Public GradientAngle As Integer = 0
    Public BorderWidth As Integer = 1
End Class

Public Class PanelEx
    Inherits Panel

    Public ReadOnly Style As New ItemStyle
    Public ReadOnly StyleMouseDown As New ItemStyle
    Public ReadOnly StyleMouseOver As New ItemStyle

    Public Sub New()
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Dim c1 As Color = Style.BackColor1.Color, c2 As Color = Style.BackColor2.Color
        If c1.IsEmpty Then c1 = BackColor
        If c2.IsEmpty Then c2 = c1
        If ClientRectangle.Width > 0 AndAlso ClientRectangle.Height > 0 Then
            Using b As New LinearGradientBrush(ClientRectangle, c1, c2, Style.GradientAngle)
                e.Graphics.FillRectangle(b, ClientRectangle)
            End Using
        End If
    End Sub

End Class

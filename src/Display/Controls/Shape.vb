' Draws a fixed shape (circle, rounded rectangle, horizontal, vertical or free line) with an
' outline pen and a fill brush, plus optional caption text. Type, LineThickness and FillColor
' invalidate the control when set, and OnPaint redraws the whole shape from them each time. For
' horizontal and vertical lines the paint forces the control's cross-size from the line thickness.
' ResizeAllowed, read from the page item's shape type, then limits resizing to the line's
' direction. The control carries no bound data, so Clear and RefreshValue do nothing.
Imports System.Drawing.Drawing2D
Imports Zeus_Hardware.Display.PageItem

Namespace Display.Controls

    Public Class Shape : Inherits Base

        ''' <summary>
        ''' Local enum that OnPaint switches on. Type converts the page item's SHAPE_TYPE into it by
        ''' number, so both enums must keep their members in the same order.
        ''' </summary>
        Public Enum SHAPE_TYPE
            CIRCLE
            ROUNDED_RECTANGLE
            HORIZONTAL_LINE
            VERTICAL_LINE
            FREE_LINE
        End Enum


        ' ******************************************************************************
        ' Public properties
        ' ******************************************************************************
        Public Overrides ReadOnly Property ResizeAllowed As RESIZE_TYPE
            Get
                ' Lines may only be stretched along their own direction, because OnPaint fixes
                ' their other dimension; without a page item both directions are allowed.
                If Not _PageItem Is Nothing Then
                    Select Case CType(_PageItem, Zeus_Hardware.Display.PageItem.Shape).Type
                        Case Zeus_Hardware.Display.PageItem.Shape.SHAPE_TYPE.HORIZONTAL_LINE
                            Return RESIZE_TYPE.HORIZONTAL
                        Case Zeus_Hardware.Display.PageItem.Shape.SHAPE_TYPE.VERTICAL_LINE
                            Return RESIZE_TYPE.VERTICAL
                        Case Else
                            Return RESIZE_TYPE.BOTH
                    End Select
                Else
                    Return RESIZE_TYPE.BOTH
                End If
            End Get
        End Property

        Public Overloads Property Type As Zeus_Hardware.Display.PageItem.Shape.SHAPE_TYPE
            Get
                Return _Type
            End Get
            Set(ByVal Value As Zeus_Hardware.Display.PageItem.Shape.SHAPE_TYPE)
                ' Only a real change repaints and raises OnResizeAllowedChanged, since the type
                ' decides which resize directions are offered.
                If Not _Type = Value Then
                    _Type = Value
                    OnInvalidate()
                    OnResizeAllowedChanged()
                End If
            End Set
        End Property

        Public Overloads Property LineThickness As Byte
            Get
                Return _LineThickness
            End Get
            Set(ByVal Value As Byte)
                ' A Byte from 0 to 255; 0 hides the outline of circles and rounded rectangles, and
                ' it also sets the cross-size of straight lines.
                _LineThickness = Value
                OnInvalidate()
            End Set
        End Property

        Public Overloads Property FillColor As Color
            Get
                Return _FillBrush.Color
            End Get
            Set(ByVal Value As Color)
                ' Recolours the one brush the control keeps for its whole life instead of creating
                ' a brush on each paint.
                _FillBrush.Color = Value
                OnInvalidate()
            End Set
        End Property


        ' ******************************************************************************
        ' Private Properties
        ' ******************************************************************************
        Private _Type As SHAPE_TYPE = SHAPE_TYPE.CIRCLE
        ''' <summary>
        ''' Two pixels unless the page item sets otherwise, which shrinks a circle or rectangle by 1
        ''' pixel on each side.
        ''' </summary>
        Private _LineThickness As Byte = 2
        Private _FillBrush As New SolidBrush(Color.White)


        ' ******************************************************************************
        ' Public constructor
        ' ******************************************************************************
        Public Sub New()
            With Me
                .SetStyle(ControlStyles.ContainerControl, False)
                .SetStyle(ControlStyles.Selectable, True)

                .BackColor = Color.Transparent
                .BorderWidth = 0
                .Text = ""
                ._ResizeAllowed = RESIZE_TYPE.BOTH
                ._AcceptsRuntimeFocus = False
            End With
        End Sub

        ' ******************************************************************************
        ' Clear - Clear Control Display
        ' ******************************************************************************
        Public Overrides Sub Clear()

        End Sub

        ' ******************************************************************************
        ' RefreshValue - The controls value is updated here
        ' ******************************************************************************
        Public Overrides Sub RefreshValue(ByVal DisplayErrorFlag As Boolean, Optional ByVal TimeTicks As Long = 0)

        End Sub

        ' ******************************************************************************
        ' Private methods
        ' ******************************************************************************
        Private Function GetRoundedRect(ByVal BaseRect As Rectangle, ByVal Radius As Integer) As GraphicsPath
            ' Create the arc for the rectangle sides and declare a graphics path object for the drawing
            Dim DIAMETER As Integer = Radius + Radius
            ' ArcRect is a square one diameter wide that starts at the top-left corner and is
            ' moved to each corner in turn. For a rectangle at 0,0 sized 100 by 50 with radius 10,
            ' it visits 0,0, then 80,0, then 80,30, then 0,30.
            Dim ArcRect As New Rectangle(BaseRect.Location, New Size(DIAMETER, DIAMETER))
            Dim Path As New GraphicsPath

            With Path
                ' Top Left corner
                .AddArc(ArcRect, 180, 90)

                ' Top right corner
                ArcRect.X = BaseRect.Right - DIAMETER
                ' Moving only X reaches the top-right corner; the path joins the previous arc to
                ' this one with the straight top edge.
                .AddArc(ArcRect, 270, 90)

                ' Bottom right corner
                ArcRect.Y = BaseRect.Bottom - DIAMETER
                ' Moving only Y reaches the bottom-right corner, adding the right edge between the
                ' arcs.
                .AddArc(ArcRect, 0, 90)

                ' Bottom left corner
                ArcRect.X = BaseRect.Left
                ' Moving X back to the left edge reaches the bottom-left corner, adding the bottom
                ' edge.
                .AddArc(ArcRect, 90, 90)

                ' Closing the figure adds the left edge back to the first arc, giving a closed
                ' outline that FillPath can fill.
                .CloseFigure()
            End With

            ' Return the Path
            Return Path
        End Function

        ' ******************************************************************************
        ' Protected Overloaded methods
        ' ******************************************************************************
        Protected Overrides Sub Resized()

        End Sub

        Protected Overrides Sub OnInvalidate()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim R As Rectangle
            Dim Path As GraphicsPath
            Dim CornerRadius As Integer
            ' Built on each paint from the current ForeColor and thickness, and disposed at the
            ' end of OnPaint.
            Dim LinePen As New Pen(ForeColor, _LineThickness)

            With e.Graphics
                ' Paint background
                PaintBase(e.Graphics)

                ' Draw shape
                Select Case _Type
                    Case SHAPE_TYPE.CIRCLE
                        R = _ClientRect
                        ' Shrinks the rectangle by half the line thickness on each side so the
                        ' centred pen stroke stays inside the control; thickness 2 gives -1, so a
                        ' 50 by 50 area becomes 48 by 48.
                        R.Inflate(_LineThickness - (_LineThickness * 1.5), _LineThickness - (_LineThickness * 1.5))
                        .FillEllipse(_FillBrush, R)
                        ' A zero-width GDI+ pen still draws a one-pixel line, so the outline is
                        ' skipped when the thickness is 0.
                        If _LineThickness > 0 Then .DrawEllipse(LinePen, R)
                    Case SHAPE_TYPE.ROUNDED_RECTANGLE
                        R = _ClientRect
                        R.Inflate(_LineThickness - (_LineThickness * 1.5), _LineThickness - (_LineThickness * 1.5))

                        If R.Height > R.Width Then
                            ' The corner radius is a fifth of the shorter side, so a 100 by 40
                            ' rectangle gets a radius of 8 and the corners never overlap.
                            CornerRadius = R.Width / 5
                        Else
                            CornerRadius = R.Height / 5
                        End If

                        Path = GetRoundedRect(R, CornerRadius)
                        .FillPath(_FillBrush, Path)
                        If _LineThickness > 0 Then .DrawPath(LinePen, Path)
                        ' The path is created on each paint and disposed straight after drawing.
                        Path.Dispose()
                    Case SHAPE_TYPE.HORIZONTAL_LINE
                        ' Set the height so control can't be resized vertically
                        Height = _LineThickness / 2 + 1
                        ' Height has just been set to half the thickness plus one (3 for thickness
                        ' 4), and the line runs along the top edge of the client rectangle.
                        .DrawLine(LinePen, _
                                           _ClientRect.X, _
                                           _ClientRect.Y, _
                                           _ClientRect.X + _ClientRect.Width, _
                                           _ClientRect.Y)

                    Case SHAPE_TYPE.VERTICAL_LINE
                        ' Set the width so control can't be resized horizontally
                        Width = _LineThickness / 2 + 1
                        ' Width has just been set to half the thickness plus one, and the line
                        ' runs down the left edge of the client rectangle.
                        .DrawLine(LinePen, _
                                           _ClientRect.X, _
                                           _ClientRect.Y, _
                                           _ClientRect.X, _
                                           _ClientRect.Y + _ClientRect.Height)
                    ' The end point is X plus Width and Y plus Height, so signed sizes reach any
                    ' direction; a rectangle at 10,10 sized 30 by -5 draws to 40,5.
                    Case SHAPE_TYPE.FREE_LINE
                        ' ClientRect field is used to store the X2 and Y2 coordinates
                        .DrawLine(LinePen, _
                                           _ClientRect.X, _
                                           _ClientRect.Y, _
                                           _ClientRect.X + _ClientRect.Width, _
                                           _ClientRect.Y + _ClientRect.Height)
                End Select

                ' Adjust the text rectangle according to the current alignment settings
                UpdateTextOrigin()

                ' Draw text
                Using TextBrush As New SolidBrush(ForeColor)
                    ' Text is drawn last, over the shape and its fill.
                    .DrawString(Text, Font, TextBrush, _TextRect, _StringFormat)
                End Using
            End With
            ' The pen is disposed here on every path through the Select, because it is not inside
            ' a Using block.
            LinePen.Dispose()
        End Sub

    End Class

End Namespace

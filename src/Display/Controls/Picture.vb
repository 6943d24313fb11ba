' Displays a static image with optional caption text and places the image by one of five size
' modes. Setting Image or SizeMode stores the value and invalidates the control. OnPaint then
' draws the image, then the base background and border, then the text. In AUTO_SIZE mode the paint
' itself resizes the control to fit the image, which is why ResizeAllowed then reports that the
' user cannot resize it. The control has no bound data, so Clear and RefreshValue do nothing.
Namespace Display.Controls

    Public Class Picture : Inherits Base

        ' ******************************************************************************
        ' Public Properties
        ' ******************************************************************************
        Public Overrides ReadOnly Property ResizeAllowed As RESIZE_TYPE
            Get
                ' Reads the size mode stored on the page item, not the local field; without a page
                ' item, both directions are allowed.
                If Not _PageItem Is Nothing Then
                    If CType(_PageItem, Zeus_Hardware.Display.PageItem.Picture).SizeMode = Zeus_Hardware.Display.PageItem.Picture.SIZE_MODE.AUTO_SIZE Then
                        Return RESIZE_TYPE.NONE
                    Else
                        Return RESIZE_TYPE.BOTH
                    End If
                Else
                    Return RESIZE_TYPE.BOTH
                End If
            End Get
        End Property

        Public Overloads Property Image As System.Drawing.Image
            Get
                Return _Image
            End Get
            Set(ByVal Value As System.Drawing.Image)
                ' Only the reference is kept, and the image is drawn from it on every paint.
                _Image = Value
                OnInvalidate()
            End Set
        End Property

        Public Overloads Property SizeMode As Zeus_Hardware.Display.PageItem.Picture.SIZE_MODE
            Get
                Return _SizeMode
            End Get
            Set(ByVal Value As Zeus_Hardware.Display.PageItem.Picture.SIZE_MODE)
                ' Only a real change invalidates and raises OnResizeAllowedChanged, because the
                ' mode decides whether the user may resize the control.
                If Not _SizeMode = Value Then
                    _SizeMode = Value
                    OnInvalidate()
                    OnResizeAllowedChanged()
                End If
            End Set
        End Property


        ' ******************************************************************************
        ' Private Properties
        ' ******************************************************************************
        Private _Image As System.Drawing.Image
        Private _SizeMode As Zeus_Hardware.Display.PageItem.Picture.SIZE_MODE

        ' ******************************************************************************
        ' Public Constructor
        ' ******************************************************************************
        Public Sub New()
            With Me
                .SetStyle(ControlStyles.Selectable, True)
                .SetStyle(ControlStyles.ContainerControl, False)

                .BackColor = Color.Transparent
                .BorderWidth = 1
                .BorderColor = Color.Gray
                .Text = ""
                ' No _ResizeAllowed is set here, because ResizeAllowed is overridden and computed
                ' from the size mode.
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
        ' Protected Overloaded Methods
        ' ******************************************************************************
        Protected Overrides Sub Resized()

        End Sub

        Protected Overrides Sub OnInvalidate()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            With e.Graphics
                ' With no image, the paint falls through to just the background and text.
                If Not _Image Is Nothing Then
                    Select Case _SizeMode
                        Case Zeus_Hardware.Display.PageItem.Picture.SIZE_MODE.ORIGINAL
                            ' Drawn at the image's own size, offset by the border width so it
                            ' starts inside the border.
                            .DrawImage(_Image, BorderWidth, BorderWidth)
                        Case Zeus_Hardware.Display.PageItem.Picture.SIZE_MODE.STRETCHED
                            ' High-quality smoothing and bicubic interpolation reduce jagged edges
                            ' when the image is scaled to the client rectangle.
                            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                            .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                            .DrawImage(_Image, _ClientRect)
                        Case Zeus_Hardware.Display.PageItem.Picture.SIZE_MODE.CENTER_IMAGE
                            ' Integer division centres the image in the client rectangle, then
                            ' shifts it by the border. A 100 pixel wide area, a 40 pixel image and
                            ' a 1 pixel border give X = 50 - 20 + 1 = 31. An image larger than the
                            ' area gets a negative offset and is clipped on both sides.
                            .DrawImage(_Image, (_ClientRect.Width \ 2) - (_Image.Width \ 2) + BorderWidth, (_ClientRect.Height \ 2) - (_Image.Height \ 2) + BorderWidth)

                        Case Zeus_Hardware.Display.PageItem.Picture.SIZE_MODE.AUTO_SIZE
                            ' Sizes the control to the image plus the border on each side, so a 40
                            ' by 30 image with a 1 pixel border makes it 42 by 32; the resize
                            ' happens during paint.
                            Width = _Image.Width + (BorderWidth * 2)
                            Height = _Image.Height + (BorderWidth * 2)
                            .DrawImage(_Image, _ClientRect)
                        Case Zeus_Hardware.Display.PageItem.Picture.SIZE_MODE.TILED
                            ' The texture brush repeats the image across the client rectangle, and
                            ' Using disposes it after the fill.
                            Using TileBrush As New TextureBrush(_Image)
                                .FillRectangle(TileBrush, _ClientRect)
                            End Using
                    End Select
                End If

                ' Paint background
                PaintBase(e.Graphics)

                ' Adjust the text rectangle according to the current alignment settings
                UpdateTextOrigin()

                ' Draw text
                Using TextBrush As New SolidBrush(ForeColor)
                    .DrawString(Text, Font, TextBrush, _TextRect, _StringFormat)
                End Using
            End With
        End Sub

    End Class

End Namespace

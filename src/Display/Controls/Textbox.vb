' Shows the value of a bound data source as text in a one-line box. The text is formatted by
' message type and page display format, and restyled by rules held on the page item. RefreshValue
' builds the caption and sets the error flag on each refresh. It restores the saved foreground
' colour when new data changes the text, re-applies the formatting rules only when the caption
' differs from the last refresh, and fades the text towards the background while the data is old.
' The Original properties hold the look that ResetAttributes and Clear return to, and the height
' is recomputed from the font.
Imports Zeus_Hardware
Imports Zeus_Hardware.A429
Imports Zeus_Hardware.A717
Imports Zeus_Hardware.M1553

Namespace Display.Controls

    Public Class TextBox
        Inherits Base

        ' ******************************************************************************
        ' Public Properties
        ' ******************************************************************************
        <System.ComponentModel.Category("General")>
        Public Property OriginalForeColor As Color
        Public Property OriginalBackColor As Color
        Public Property OriginalBorderColor As Color
        Public Property OriginalFont As Font
        ''' <summary>
        ''' Visible is restored along with the colours and font, so a VISIBLE rule that hid the box
        ''' is undone by the next reset.
        ''' </summary>
        Public Property OriginalVisible As Boolean

        ' ******************************************************************************
        ' Private Properties
        ' ******************************************************************************
        Private _LastCaption As String

        ' ******************************************************************************
        ' Public constructor
        ' ******************************************************************************
        Public Sub New()
            ' Save control properties
            OriginalForeColor = ForeColor
            OriginalBackColor = BackColor
            OriginalBorderColor = BorderColor
            OriginalFont = Font
            OriginalVisible = Visible

            ' The snapshot above is taken before the defaults below are set; the colours those
            ' defaults change are saved again after them, so ResetAttributes restores these.
            With Me
                .SetStyle(ControlStyles.ContainerControl, False)
                .SetStyle(ControlStyles.Selectable, True)

                .BackColor = Color.White
                .BorderColor = Color.SteelBlue
                .BorderWidth = 1
                ' Height is derived from the font, so only horizontal resizing is offered.
                ._ResizeAllowed = RESIZE_TYPE.HORIZONTAL
                ._AcceptsRuntimeFocus = True
            End With
            OriginalBackColor = BackColor
            OriginalBorderColor = BorderColor

            ' Next, we set the control size based on the text size
            RecalcHeight()
        End Sub

        ' ******************************************************************************
        ' Clear - Clear Control Display
        ' ******************************************************************************
        Public Overrides Sub Clear()
            ' Empties the caption and restores the saved look. _LastCaption is left as it was, so
            ' the next refresh compares against the caption from before the clear.
            Caption = ""
            ResetAttributes()
        End Sub

        ' ******************************************************************************
        ' Reset Attributes - Reset any formatting attributes (i.e font, color etc) to
        '                    the default
        ' ******************************************************************************
        Public Sub ResetAttributes()
            ' Undoes every attribute ApplyFormatting can change and any fade applied to ForeColor.
            ForeColor = OriginalForeColor
            BackColor = OriginalBackColor
            BorderColor = OriginalBorderColor
            Font = OriginalFont
            Visible = OriginalVisible
        End Sub

        ' ******************************************************************************
        ' RefreshValue - The controls value is updated here
        ' ******************************************************************************
        Public Overrides Sub RefreshValue(ByVal DisplayErrorFlag As Boolean, Optional ByVal TimeTicks As Long = 0)
            Dim Index As Integer
            Dim SignBit As Byte
            Dim NumBits As Byte
            Dim DataAge As Zeus_Hardware.Data.DATA_AGE

            ' Get the source associated with this control
            If _PageItem.BoundSources.ActiveBoundSource IsNot Nothing Then
                ' The active bound source supplies the value, its format, its age and the message
                ' whose parity drives the error flag.
                With _PageItem.BoundSources.ActiveBoundSource
                    DataAge = .DataSource.GetAge()

                    ' INVALID data blanks the text and clears the flag; the formatting and fading
                    ' steps below are skipped, and only _LastCaption is updated.
                    If DataAge = Zeus_Hardware.Data.DATA_AGE.INVALID Then
                        Caption = ""
                        _ErrorFlag = False
                    Else
                        ' Formattable values are shown as numbers in the page's display format,
                        ' while other values use the source's own display text.
                        If .DataSource.IsFormatableType(.DataSourceFormat) Then
                            ' GET USER FORMATTED DATA
                            Select Case True
                                ' The message type picks the values passed to ToHex and ToBinary;
                                ' a message that matches none of these cases leaves both at 0.
                                Case TypeOf .DataSource.Message Is A429.Label
                                    SignBit = 8
                                    NumBits = 32
                                Case TypeOf .DataSource.Message Is Word
                                    SignBit = 3
                                    NumBits = 12
                                Case TypeOf .DataSource.Message Is M1553.DataWord
                                    SignBit = 4
                                    NumBits = 16
                                Case TypeOf .DataSource.Message Is M1553.BaseMessage
                                    SignBit = 4
                                    NumBits = 16
                            End Select

                            Select Case _Page.DisplayFormat
                                Case DISPLAY_FORMAT.DEC
                                    ' Decimal display assigns the numeric value straight to the
                                    ' caption, relying on implicit conversion to text.
                                    Caption = .DataSource.Value(.DataSourceFormat)
                                Case DISPLAY_FORMAT.HEX
                                    ' Hexadecimal text is built from the raw value and the sign
                                    ' value chosen for the message type.
                                    Caption = ToHex(.DataSource.Value(.DataSourceFormat), SignBit, True)
                                Case DISPLAY_FORMAT.BIN
                                    ' Binary text is built from the raw value and the bit count
                                    ' chosen for the message type.
                                    Caption = ToBinary(.DataSource.Value(.DataSourceFormat), NumBits, True)
                            End Select
                        Else
                            ' Non-formattable values use the source's ready-made display string
                            ' for the bound format.
                            Caption = .DataSource.DisplayValue(.DataSourceFormat)
                        End If

                        ' Set Error Flag
                        If (.DataSource.Message.Parity = Zeus_Hardware.PARITY.BAD) And DisplayErrorFlag Then
                            ' The flag is raised only for bad parity while the caller asks for
                            ' flags; in every other case it is cleared.
                            _ErrorFlag = True
                        Else
                            _ErrorFlag = False
                        End If

                        ' Check if we need to reset the foregound color attribute if new data has been received
                        ' (creates a flicker effect when new ARINC data is received)
                        If DataAge = Zeus_Hardware.Data.DATA_AGE.NEW Then
                            ' New data that changes the text restores the original foreground
                            ' colour, undoing any fade from earlier OLD refreshes; identical new
                            ' data keeps the current colour.
                            If Not _LastCaption = Caption Then
                                ForeColor = OriginalForeColor
                            End If
                        End If

                        ' Apply the data formatting (if any)
                        If _PageItem.FormattingEnabled Then
                            ' Rules are re-evaluated only when the caption changed, so styling
                            ' from an earlier match stays in place while the value holds steady.
                            If Not _LastCaption = Caption Then
                                ' Reset the background color to the default value for the upcoming formatting check
                                ResetAttributes()

                                ' Check if the data falls within the formatting paramters
                                For Index = 0 To _PageItem.Formats.Count - 1
                                    ' Rules run in list order against a look reset to the
                                    ' originals, so when several matching rules set the same
                                    ' attribute, the last one wins.
                                    EvaluateFormatting(_PageItem.Formats.Item(Index), .DataSource)
                                Next
                            End If
                        End If

                        ' Fade the foreground color towards the background color when the data is old
                        If DataAge = Zeus_Hardware.Data.DATA_AGE.OLD Then
                            ' Applied on every refresh while the data stays old, so the text steps
                            ' closer to the background each time.
                            ForeColor = FadeColor(ForeColor, BackColor)
                        End If
                    End If
                End With
            Else
                Caption = ""
                _ErrorFlag = False
            End If

            ' Stored after every refresh, including blank ones. It starts as Nothing, which VB
            ' compares as equal to an empty string, so a first empty caption counts as unchanged.
            _LastCaption = Caption
        End Sub

        ''' <summary>
        ''' Moves each colour channel one step towards the background: a channel more than 30 away
        ''' moves by a fifth of the gap plus 1, and a channel within 30 stays where it is. Black
        ''' text on white goes from R = 0 to 0 + 255/5 + 1 = 52, then to about 94, and stops once
        ''' within 30. The three-argument FromArgb makes the result fully opaque.
        ''' </summary>
        Private Function FadeColor(ByVal ForeColor As Color, ByVal BackColor As Color) As Color
            Dim BlueVal As Integer
            Dim GreenVal As Integer
            Dim RedVal As Integer
            Dim BlueFade As Integer
            Dim GreenFade As Integer
            Dim RedFade As Integer

            ' How many times should we refresh the color change before matching the background color
            Const NUM_FADE_STEPS As Integer = 5

            ' FADE to background
            RedVal = ForeColor.R
            GreenVal = ForeColor.G
            BlueVal = ForeColor.B
            Select Case (BackColor.R > RedVal + 30)
                Case True
                    RedFade = ForeColor.R + (BackColor.R - ForeColor.R) / NUM_FADE_STEPS + 1
                Case False
                    Select Case (BackColor.R < RedVal - 30)
                        Case True
                            RedFade = ForeColor.R - (ForeColor.R - BackColor.R) / NUM_FADE_STEPS - 1
                        Case False
                            RedFade = ForeColor.R
                    End Select
            End Select

            Select Case (BackColor.G > GreenVal + 30)
                Case True
                    GreenFade = ForeColor.G + (BackColor.G - ForeColor.G) / NUM_FADE_STEPS + 1
                Case False
                    Select Case (BackColor.G < GreenVal - 30)
                        Case True
                            GreenFade = ForeColor.G - (ForeColor.G - BackColor.G) / NUM_FADE_STEPS - 1
                        Case False
                            GreenFade = ForeColor.G
                    End Select
            End Select

            Select Case (BackColor.B > BlueVal + 30)
                Case True
                    BlueFade = ForeColor.B + (BackColor.B - ForeColor.B) / NUM_FADE_STEPS + 1
                Case False
                    Select Case (BackColor.B < BlueVal - 30)
                        Case True
                            BlueFade = ForeColor.B - (ForeColor.B - BackColor.B) / NUM_FADE_STEPS - 1
                        Case False
                            BlueFade = ForeColor.B
                    End Select
            End Select

            Return Color.FromArgb(RedFade, GreenFade, BlueFade)
        End Function

        ' ******************************************************************************
        ' Private Methods
        ' ******************************************************************************
        Private Sub RecalcHeight()
            ' Height is the font's line spacing plus the top and bottom border and 4 pixels of
            ' padding. A 15.5 pixel line with a 1 pixel border gives 21.5, which is stored as 22.
            Height = Font.GetHeight + BorderWidth * 2 + 4
        End Sub

        Private Sub EvaluateFormatting(ByVal F As Zeus_Hardware.Display.PageItem.Format, ByVal DS As Zeus_Hardware.Data.BaseDataSource)
            ' Compares the source's Value with the rule's comparator value using the rule's
            ' operator, and applies the rule only when the comparison holds; a comparator outside
            ' these six does nothing.
            Select Case F.Comparitor
                Case Zeus_Hardware.Display.PageItem.Format.FORMAT_COMPARITOR.EQUAL_TO
                    If DS.Value = F.ComparitorValue Then
                        ApplyFormatting(F)
                    End If
                Case Zeus_Hardware.Display.PageItem.Format.FORMAT_COMPARITOR.NOT_EQUAL
                    If Not DS.Value = F.ComparitorValue Then
                        ApplyFormatting(F)
                    End If
                Case Zeus_Hardware.Display.PageItem.Format.FORMAT_COMPARITOR.GREATER_THAN_OR_EQUAL_TO
                    If DS.Value >= F.ComparitorValue Then
                        ApplyFormatting(F)
                    End If
                Case Zeus_Hardware.Display.PageItem.Format.FORMAT_COMPARITOR.LESS_THAN_OR_EQUAL_TO
                    If DS.Value <= F.ComparitorValue Then
                        ApplyFormatting(F)
                    End If
                Case Zeus_Hardware.Display.PageItem.Format.FORMAT_COMPARITOR.GREATER_THAN
                    If DS.Value > F.ComparitorValue Then
                        ApplyFormatting(F)
                    End If
                Case Zeus_Hardware.Display.PageItem.Format.FORMAT_COMPARITOR.LESS_THAN
                    If DS.Value < F.ComparitorValue Then
                        ApplyFormatting(F)
                    End If
            End Select
        End Sub

        Private Sub ApplyFormatting(ByVal F As Zeus_Hardware.Display.PageItem.Format)
            ' ColorConverter accepts colour names as well as numeric forms, and FontConverter
            ' parses a font description; text that either converter cannot read throws.
            Dim colorconverter As New ColorConverter
            Dim fontconverter As New FontConverter

            Select Case F.Attribute
                Case Zeus_Hardware.Display.PageItem.Format.FORMAT_ATTRIBUTE.BACKGROUND_COLOR
                    BackColor = CType(colorconverter.ConvertFromString(F.AttributeValue), Color)
                Case Zeus_Hardware.Display.PageItem.Format.FORMAT_ATTRIBUTE.FOREGROUND_COLOR
                    ForeColor = CType(colorconverter.ConvertFromString(F.AttributeValue), Color)
                Case Zeus_Hardware.Display.PageItem.Format.FORMAT_ATTRIBUTE.BORDER_COLOR
                    BorderColor = CType(colorconverter.ConvertFromString(F.AttributeValue), Color)
                Case Zeus_Hardware.Display.PageItem.Format.FORMAT_ATTRIBUTE.FONT
                    Font = CType(fontconverter.ConvertFromString(F.AttributeValue), Font)
                Case Zeus_Hardware.Display.PageItem.Format.FORMAT_ATTRIBUTE.VISIBLE
                    ' CType from String to Boolean accepts True or False text or a number, and
                    ' throws InvalidCastException on anything else.
                    Visible = CType(F.AttributeValue, Boolean)
            End Select
        End Sub

        ' ******************************************************************************
        ' Protected overloaded methods
        ' ******************************************************************************
        Protected Overrides Sub Resized()
            ' Any resize snaps the height back to the font-derived value, so only the width can
            ' really change.
            RecalcHeight()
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
                If _Enabled Then
                    ' Enabled text is drawn in the current foreground colour, which the fading and
                    ' formatting rules may have changed.
                    Using TextBrush As New SolidBrush(ForeColor)
                        .DrawString(Text, Font, TextBrush, _TextRect, _StringFormat)
                    End Using
                Else
                    ' Disabled text uses a colour that [Global].FadeColor derives from the
                    ' foreground and background.
                    Using TextBrush As New SolidBrush([Global].FadeColor(ForeColor, BackColor, 100))
                        .DrawString(Text, Font, TextBrush, _TextRect, _StringFormat)
                    End Using
                End If

                ' Draw the focus rectangle
                PaintFocus(e.Graphics, 0)
            End With
        End Sub

        ' ******************************************************************************
        ' Private Event Handlers
        ' ******************************************************************************
        Private Sub TextBox_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FontChanged
            ' The height depends on the font, so a font change, including one made by a FONT
            ' formatting rule, recomputes it.
            RecalcHeight()
        End Sub

        Private Sub TextBox_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
            ' Only in design mode does this handler recompute the height straight after a resize.
            If DesignMode Then
                RecalcHeight()
            End If
        End Sub
    End Class

End Namespace

' Wraps an Iocomp LED indicator in a page control that lights from a bound data source. The
' indicator is a docked child that draws itself. This control passes appearance settings down to
' it, redirects its focus and clicks to itself, and paints the error flag over it through the
' child's Paint event. OnInitialised must run once the page and page item are attached: it hooks
' the page's edit-mode event and copies the stored appearance from the page item. After that,
' RefreshValue switches the indicator on or off on each refresh, and the ValueChanged handler
' starts or stops blinking.
Imports Iocomp.Classes
Imports Iocomp.Instrumentation.Standard
Imports Zeus_Hardware.Display.PageItem

Namespace Display.Controls

    Public Class LED : Inherits Base

        ' ******************************************************************************
        ' Public Properties
        ' ******************************************************************************
        Public Overrides Property Caption As String
            Get
                Return _LED.Indicator.Text
            End Get
            Set(ByVal Value As String)
                ' Skips the write when the text already matches, so repeated refreshes with the
                ' same caption leave the indicator's text untouched.
                If Not Value = _LED.Indicator.Text Then
                    _LED.Indicator.Text = Value
                End If
            End Set
        End Property

        Public Property BezelColour As Color
            Get
                Return _LED.Indicator.Bezel.Color
            End Get
            Set(ByVal Value As Color)
                _LED.Indicator.Bezel.Color = Value
            End Set
        End Property

        ''' <summary>
        ''' Write-only. The page item enum is assigned straight to the Iocomp bezel style, which
        ''' converts by number, so both enums must keep matching values.
        ''' </summary>
        Public WriteOnly Property BezelStyle As Zeus_Hardware.Display.PageItem.LED.BEZEL_STYLE
            Set(ByVal Value As Zeus_Hardware.Display.PageItem.LED.BEZEL_STYLE)
                _LED.Indicator.Bezel.Style = Value
            End Set
        End Property

        ''' <summary>
        ''' Held as a Byte, so thicknesses run from 0 to 255.
        ''' </summary>
        Public Property BezelThickness As Byte
            Get
                Return _LED.Indicator.Bezel.Thickness
            End Get
            Set(ByVal Value As Byte)
                _LED.Indicator.Bezel.Thickness = Value
            End Set
        End Property

        ''' <summary>
        ''' Write-only, and converted by number into the Iocomp indicator style, so the page item's
        ''' LED_STYLE values must line up with it.
        ''' </summary>
        Public WriteOnly Property Style As Zeus_Hardware.Display.PageItem.LED.LED_STYLE
            Set(ByVal Value As Zeus_Hardware.Display.PageItem.LED.LED_STYLE)
                _LED.Indicator.Style = Value
            End Set
        End Property

        Public Property ActiveColour As Color
            Get
                Return _LED.Indicator.ColorActive
            End Get
            Set(ByVal Value As Color)
                _LED.Indicator.ColorActive = Value
            End Set
        End Property

        ''' <summary>
        ''' Shown as set because InitialiseLED turns off the indicator's automatic inactive colour.
        ''' </summary>
        Public Property InactiveColour As Color
            Get
                Return _LED.Indicator.ColorInactive
            End Get
            Set(ByVal Value As Color)
                _LED.Indicator.ColorInactive = Value
            End Set
        End Property

        ''' <summary>
        ''' Only stored here. LED_ValueChanged reads it, so a change takes effect the next time the
        ''' indicator value changes, not while the LED is already lit.
        ''' </summary>
        Public Overloads Property BlinkWhenActive As Boolean
            Get
                Return _BlinkWhenActive
            End Get
            Set(ByVal Value As Boolean)
                _BlinkWhenActive = Value
            End Set
        End Property


        ' ******************************************************************************
        ' Private Properties
        ' ******************************************************************************
        Private _LED As New Iocomp.Instrumentation.Standard.Led
        Private _BlinkWhenActive As Boolean = False

        ' ******************************************************************************
        ' Public Constructor
        ' ******************************************************************************
        Public Sub New()
            With Me
                ' Not a container, since its only child is added in code, but selectable and able
                ' to take focus when the page runs.
                .SetStyle(ControlStyles.ContainerControl, False)
                .SetStyle(ControlStyles.Selectable, True)
                .BackColor = Color.Transparent
                .BorderWidth = 0
                .Text = ""
                ._ResizeAllowed = RESIZE_TYPE.BOTH
                ._AcceptsRuntimeFocus = True
            End With

            ' Initialise LED
            Controls.Add(_LED)
            ' Docking fills the control with the indicator so it follows every resize, which is
            ' why Resized has nothing to do.
            _LED.Dock = DockStyle.Fill
            ' The indicator covers the whole client area, so the error flag is painted in the
            ' indicator's own Paint event; if drawn in this control's OnPaint it would sit
            ' underneath the child.
            AddHandler _LED.Paint, AddressOf OnPaintErrorFlag
            InitialiseLED()
        End Sub

        Protected Sub OnPaintErrorFlag(ByVal sender As Object, ByVal e As PaintEventArgs)
            ' Places the flag 6 pixels left of and above the control's centre; a 40 by 40 control
            ' draws it at 14,14.
            PaintErrorFlag(e.Graphics, (Width / 2) - 6, (Height / 2) - 6)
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
            Dim DataAge As Zeus_Hardware.Data.DATA_AGE

            ' Get the source associated with this control
            If _PageItem.BoundSources.ActiveBoundSource IsNot Nothing Then
                With _PageItem.BoundSources.ActiveBoundSource
                    ' The age is read once per refresh and decides whether the stored value is
                    ' shown at all.
                    DataAge = .DataSource.GetAge()

                    ' INVALID data always shows the LED off, whatever value the source still
                    ' holds.
                    If DataAge = Zeus_Hardware.Data.DATA_AGE.INVALID Then
                        _LED.Value.AsBoolean = False
                    Else
                        ' Any non-zero value in the bound format lights the LED: 0 gives off,
                        ' while 1 or -3 give on.
                        _LED.Value.AsBoolean = Not (.DataSource.Value(.DataSourceFormat) = 0)
                    End If

                    ' Set Error Flag
                    If (.DataSource.Message.Parity = Zeus_Hardware.PARITY.BAD) And DisplayErrorFlag Then
                        ' The flag is raised only when the message parity is bad and the caller
                        ' asks for error flags; otherwise it is cleared on every refresh.
                        _ErrorFlag = True
                    Else
                        _ErrorFlag = False
                    End If
                End With
            Else
                ' With no active bound source the LED is forced off and the flag cleared.
                _LED.Value.AsBoolean = False
                _ErrorFlag = False
            End If
        End Sub

        ' ******************************************************************************
        ' Private Methods
        ' ******************************************************************************
        Private Sub InitialiseLED()
            ' Hooked once, right after the indicator is created, so that clicks, focus and value
            ' changes on the child reach this control.
            AddHandler _LED.GotFocus, AddressOf LED_GotFocus
            AddHandler _LED.DoubleClick, AddressOf LED_DoubleClick
            AddHandler _LED.Click, AddressOf LED_Click
            AddHandler _LED.ValueChanged, AddressOf LED_ValueChanged
            ' Turns off the automatic inactive colour so InactiveColour is used exactly as set.
            _LED.Indicator.ColorInactiveAuto = False
        End Sub

        Private Sub LED_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
            ' We always want to get focus, not the indicator control
            Me.Focus()
        End Sub

        Private Sub LED_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            ' We always want to get focus, not the indicator control
            Me.Focus()
        End Sub

        Private Sub LED_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Re-raises the indicator's double-click as this control's own DoubleClick event, so
            ' handlers attached to this control receive it.
            OnDoubleClick(e)
        End Sub

        Private Sub LED_ValueChanged(ByVal sender As Object, ByVal e As ValueBooleanEventArgs)
            ' Blinks only while the LED is on and BlinkWhenActive is set; switching off always
            ' stops the blinker.
            If e.ValueNew And _BlinkWhenActive Then
                _LED.BlinkerEnabled = True
            Else
                _LED.BlinkerEnabled = False
            End If
        End Sub

        Protected Sub PageEditModeChanged(ByRef Page As IPage, ByVal EditMode As PAGEEDIT_MODE)
            ' The indicator is disabled while the page is in design mode and enabled in any other
            ' mode; the Page argument is not used.
            If EditMode = PAGEEDIT_MODE.DESIGN Then
                _LED.Enabled = False
            Else
                _LED.Enabled = True
            End If
        End Sub

        ' ******************************************************************************
        ' Protected Overloaded Methods
        ' ******************************************************************************
        Protected Overrides Sub Resized()

        End Sub

        Protected Overrides Sub OnInvalidate()
            Invalidate()
        End Sub

        Protected Overrides Sub OnInitialised()
            ' The handler is attached before the current mode is applied, so the indicator's
            ' enabled state follows the page from initialisation onward.
            AddHandler _Page.PageEditModeChanged, AddressOf PageEditModeChanged
            If _Page.EditMode = PAGEEDIT_MODE.DESIGN Then
                _LED.Enabled = False
            Else
                _LED.Enabled = True
            End If

            If Not _PageItem Is Nothing Then
                ' The page item must be a LED page item; CType throws InvalidCastException for any
                ' other kind.
                With CType(_PageItem, Zeus_Hardware.Display.PageItem.LED)
                    TextAlign = _PageItem.TextAlign
                    BezelColour = .BezelColour
                    BezelStyle = .BezelStyle
                    BezelThickness = .BezelThickness
                    Style = .Style
                    ActiveColour = .ActiveColour
                    InactiveColour = .InactiveColour
                    ' Set last, and only stored, so blinking begins at the indicator's next value
                    ' change.
                    BlinkWhenActive = .BlinkWhenActive
                End With
            End If
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            ' Only the base background is painted here; the docked indicator draws itself over it.
            With e.Graphics
                ' Paint background
                PaintBase(e.Graphics)
            End With
        End Sub

        Protected Overrides Sub OnBackColorChanged(ByVal e As EventArgs)
            ' Keeps the indicator's background in step so the control's transparency shows through
            ' the child.
            _LED.BackColor = BackColor
        End Sub

        Protected Overrides Sub OnForeColorChanged(ByVal e As EventArgs)
            ' Active and inactive text both use the control's foreground colour, so the caption
            ' keeps one colour in either state.
            _LED.Indicator.TextColorActive = ForeColor
            _LED.Indicator.TextColorInactive = ForeColor
        End Sub

    End Class

End Namespace

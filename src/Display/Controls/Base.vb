' Gives user-drawn display controls their shared behaviour: a border with an error dot, a focus
' rectangle, caption and alignment state, and focus and lock flags that pass down to child
' controls. Initialise must run before most members are used, because painting, visibility and
' enabled state all read the stored page, and edit-mode handling also reads the page item. After
' that, the page's edit-mode event sets the cursor, visibility and enabled state. Border-width
' changes and resizes recompute a client rectangle, which UpdateTextOrigin turns into the text
' area. Derived classes supply Clear, RefreshValue, OnInvalidate and Resized.
Option Strict On
Option Explicit On 

Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.ComponentModel

Namespace Display.Controls

    ''' <summary>Base</summary>
    Public MustInherit Class Base

        Inherits System.Windows.Forms.UserControl

        ''' <summary>Pointer to IPage interface</summary>
        Protected _Page As IPage

        ''' <summary>Pointer to PageItem</summary>
        Protected _PageItem As Zeus_Hardware.Display.PageItem.Base

        ''' <summary>Visible flag</summary>
        Protected _Visible As Boolean = True

        ''' <summary>Enabled flag</summary>
        Protected _Enabled As Boolean = True

        ''' <summary>Locked</summary>
        Protected _Locked As Boolean = False

        ''' <summary>Has focus flag</summary>
        Protected _HasFocus As Boolean = False

        ''' <summary>Accepts runtime focus flag</summary>
        Protected _AcceptsRuntimeFocus As Boolean = True

        ''' <summary>Border pen</summary>
        Protected _BorderPen As New Pen(Color.Black, 1.0!)

        ''' <summary>Client rectangle</summary>
        Protected _ClientRect As New Rectangle

        ''' <summary>Resize allowed</summary>
        Protected _ResizeAllowed As RESIZE_TYPE = RESIZE_TYPE.BOTH

        ''' <summary>Text alignment</summary>
        Protected _TextAlign As ContentAlignment = ContentAlignment.TopLeft

        ''' <summary>Text rectangle</summary>
        Protected _TextRect As New RectangleF

        ''' <summary>String format</summary>
        Protected _StringFormat As New StringFormat(StringFormatFlags.NoClip)


        ''' <summary>ErrorFlag showing additional info</summary>
        Protected _ErrorFlag As Boolean = False

        ''' <summary>Error flag brush</summary>
        Protected _ErrorFlagBrush As SolidBrush = New SolidBrush(Color.Red)

        ''' <summary>Pen thickness</summary>
        Protected Const MAX_LINE_WIDTH As Integer = 10

        ''' <summary>Clear</summary>
        ''' <remarks>Clears the display</remarks>
        Public MustOverride Overloads Sub Clear()

        ''' <summary>Refresh Value</summary>
        ''' <remarks>Refreshes the displays</remarks>
        Public MustOverride Sub RefreshValue(ByVal DisplayErrorFlag As Boolean, Optional ByVal TimeTicks As Long = 0)

        ''' <summary>ResizeAllowedChanged event</summary>
        Public Event ResizeAllowedChanged(ByRef Control As Base)

        ''' <summary>ActiveBoundSourceChanged</summary>
        Public Event ActiveBoundSourceChanged(ByRef Control As Base)

        ' OnInvalidate to be overridden
        ''' <summary>OnInvalidate</summary>
        Protected MustOverride Overloads Sub OnInvalidate()

        ' Resized to be overridden
        ''' <summary>Resized to be overridden</summary>
        Protected MustOverride Overloads Sub Resized()

#Region " Constructor | Destructor "

        ''' <summary>Constructor</summary>
        Public Sub New()

            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            'setup flags
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            ' Double buffering together with AllPaintingInWmPaint and UserPaint lets derived
            ' OnPaint overrides draw the whole control off-screen, with no separate background
            ' erase, so frequent refreshes do not flicker.
            Me.SetStyle(ControlStyles.DoubleBuffer, True)
            Me.SetStyle(ControlStyles.UserPaint, True)
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)

        End Sub

#End Region 'Constructor

#Region " Properties "

        ''' <summary>Get Page interface pointer</summary>
        ''' <returns>Page interface pointer</returns>
        Public ReadOnly Property Page() As IPage
            Get
                Return _Page
            End Get
        End Property

        ''' <summary>Get PageItem</summary>
        ''' <returns>PageItem</returns>
        Public ReadOnly Property PageItem() As Zeus_Hardware.Display.PageItem.Base
            Get
                Return _PageItem
            End Get
        End Property

        ''' <summary>Sets HasFocus</summary>
        ''' <value>True or False</value>
        Public Property HasFocus() As Boolean
            Set(ByVal Value As Boolean)
                ' Each child is cast to Base in the loop below, so a container is expected to hold
                ' only Base-derived controls.
                Dim Base As Base

                _HasFocus = Value
                ' Clearing focus cascades down through nested containers, but setting it to True
                ' affects only this control.
                If Not _HasFocus Then
                    ' If this is a container the clear all child has focus flags too
                    If Me.IsContainer Then
                        For Each Base In Me.Controls
                            Base.HasFocus = False
                        Next

                    End If
                End If
                ' A repaint is requested on every set, even when the value is unchanged.
                OnInvalidate()
            End Set
            Get
                Return (_HasFocus)
            End Get
        End Property

        ''' <summary>Gets if this supports runtime focus</summary>
        ''' <returns>True or False</returns>
        Public ReadOnly Property AcceptsRuntimeFocus() As Boolean
            Get
                Return _AcceptsRuntimeFocus
            End Get
        End Property

        ''' <summary>Get Resize Allowed flag</summary>
        ''' <returns>Resize Allowed flag</returns>
        Public Overridable ReadOnly Property ResizeAllowed() As RESIZE_TYPE
            Get
                Return _ResizeAllowed
            End Get
        End Property

        ''' <summary>Get/Set Caption</summary>
        ''' <returns>Caption</returns>
        <CategoryAttribute("General")> _
        Public Overridable Property Caption() As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal Value As String)
                ' Compares before assigning, so setting the same caption again does not trigger a
                ' repaint.
                If Value <> MyBase.Text Then
                    MyBase.Text = Value
                    OnInvalidate()
                End If
            End Set
        End Property

        ''' <summary>Get/Set Text Align property</summary>
        ''' <returns>Text Align property</returns>
        <Category("General")> _
        Public Overridable Property TextAlign() As ContentAlignment
            Set(ByVal Value As ContentAlignment)
                ' Assigning the field alone does not recompute the string format; UpdateTextOrigin
                ' applies the new alignment at the next paint that calls it.
                _TextAlign = Value
                Me.OnInvalidate()
            End Set
            Get
                Return (_TextAlign)
            End Get
        End Property

        ''' <summary>Get/Set Border width - NOTE limited to a MAX of 10</summary>
        ''' <returns>Border width</returns>
        Public Property BorderWidth() As Byte
            Set(ByVal Value As Byte)
                ' Values above MAX_LINE_WIDTH are ignored with no error, and Byte rules out
                ' negatives. For example, 12 leaves the border unchanged, while 3 sets a 3-pixel
                ' pen and 3 pixels of dock padding on each side.
                If Value <= MAX_LINE_WIDTH Then
                    _BorderPen.Width = CSng(Value)
                    Me.DockPadding.All = CInt(Value)
                    ' The client rectangle is recomputed before Resized, so a derived Resized sees
                    ' the rectangle for the new border.
                    UpdateClientRect()
                    Me.Resized()
                End If
            End Set
            Get
                ' The setter only ever stores whole numbers, so converting the pen width back to
                ' Byte returns the value that was set.
                Return (CByte(_BorderPen.Width))
            End Get
        End Property

        ''' <summary>Get/Set Border color</summary>
        ''' <returns>Border color</returns>
        Public Property BorderColor() As Color
            Set(ByVal Value As Color)
                _BorderPen.Color = Value
                OnInvalidate()
            End Set
            Get
                Return (_BorderPen.Color)
            End Get
        End Property


        ''' <summary>Locked</summary>
        Public Property Locked() As Boolean
            Set(ByVal Value As Boolean)
                Dim Base As Base

                ' Unlike HasFocus, both True and False cascade, to the page item when it exists
                ' and to every child control.
                _Locked = Value
                If _PageItem IsNot Nothing Then _PageItem.Locked = _Locked

                If Me.IsContainer Then
                    For Each Base In Me.Controls
                        Base.Locked = Value
                    Next
                End If

            End Set
            Get
                Return (_Locked)
            End Get
        End Property

        ''' <summary>Gets/Sets Visible flag</summary>
        ''' <returns>Visible flag</returns>
        Public Property IsVisible() As Boolean
            Set(ByVal Value As Boolean)
                ' The stored flag is the intended run-mode visibility. Reapplying the edit mode
                ' keeps the control shown in design mode, and the page must already be set.
                _Visible = Value
                PageEditModeChanged(_Page, _Page.EditMode)
            End Set
            Get
                Return _Visible
            End Get
        End Property

        ''' <summary>Gets/Sets Enabled flag</summary>
        ''' <returns>Enabled flag</returns>
        Public Property IsEnabled() As Boolean
            Set(ByVal Value As Boolean)
                ' Stored separately from Control.Enabled so design mode can force the control
                ' enabled without losing this value.
                _Enabled = Value
                PageEditModeChanged(_Page, _Page.EditMode)
            End Set
            Get
                Return _Enabled
            End Get
        End Property

        ''' <summary>Is container</summary>
        ''' <returns>True or False</returns>
        Public ReadOnly Property IsContainer() As Boolean
            Get
                ' A control counts as a container only if its ContainerControl style is set, so a
                ' derived class that clears the style skips all child cascading.
                Return GetStyle(ControlStyles.ContainerControl)
            End Get
        End Property

        ''' <summary>Get Page Location - Parent controls >> child coordinates - returns a point (0,0) is child in top left corner</summary>
        ''' <returns>Page location</returns>
        Public ReadOnly Property PageLocation() As Point
            Get
                Dim Base As Base
                Dim Y, X As Integer
                Dim P As Point


                ' Recursively adds the Location of each Base ancestor until it reaches a parent
                ' that is not a Base. Example: a child at (10,5) inside a Base at (20,30), whose
                ' own parent is not a Base, returns (30,35).
                If TypeOf Parent Is Base Then
                    Base = CType(Parent, Base)
                    ' Each axis evaluates the parent's PageLocation separately, so the whole
                    ' ancestor chain is walked twice.
                    X = Base.PageLocation.X + Location.X
                    Y = Base.PageLocation.Y + Location.Y
                    P = New Point(X, Y)
                    Return P
                Else
                    Return Location
                End If

            End Get
        End Property

        ''' <summary>Gets/Sets ErrorFlag</summary>
        ''' <returns>Error flag</returns>
        Public Property ErrorFlag() As Boolean
            Set(ByVal Value As Boolean)
                _ErrorFlag = Value
                ' Invalidates directly instead of calling OnInvalidate, so any extra work a
                ' derived OnInvalidate does is skipped here.
                Me.Invalidate()
            End Set
            Get
                Return _ErrorFlag
            End Get
        End Property

#End Region 'Properties

#Region " Public Methods "

        ''' <summary>Initialise</summary>
        Public Sub Initialise(ByRef Page As IPage, ByRef PageItem As Zeus_Hardware.Display.PageItem.Base)
            ' The page and page item are stored first, because the edit-mode handler called below
            ' reads both.
            _Page = Page
            _PageItem = PageItem
            ' Setup the page edit mode event for this control
            AddHandler _Page.PageEditModeChanged, AddressOf PageEditModeChanged
            ' The event only reports later mode changes, so the current mode is applied once here
            ' to set the initial cursor, visibility and enabled state.
            PageEditModeChanged(_Page, _Page.EditMode)
            ' The derived hook runs last, when the page, page item and edit-mode state are all in
            ' place.
            OnInitialised()
        End Sub

        ''' <summary>Sets Error Flag Color</summary>
        Public Sub SetErrorFlag(ByVal Show As Boolean, ByVal Color As Color)
            ' The colour is set before the flag, so the repaint that ErrorFlag triggers already
            ' uses the new colour.
            _ErrorFlagBrush.Color = Color
            ErrorFlag = Show
        End Sub

#End Region 'Public Methods

#Region " Protected Methods "

        ''' <summary>Paint Components</summary>
        Protected Sub PaintBase(ByVal g As System.Drawing.Graphics)
            Dim R As Rectangle

            ' The rectangle is moved in by half the pen width (rounded down) and shrunk by the
            ' full width, because the pen is drawn centred on the rectangle's edges. Example: a
            ' 100x40 control with width 3 gives X=Y=1 and size 97x37.
            R.X = CInt(Int(_BorderPen.Width / 2))
            R.Y = CInt(Int(_BorderPen.Width / 2))
            R.Width = CInt(Int(Me.Width - _BorderPen.Width))
            R.Height = CInt(Int(Me.Height - _BorderPen.Width))


            With g
                'draw the border
                If _BorderPen.Width > 0 Then
                    .DrawRectangle(_BorderPen, R)
                End If
                ' The error dot is placed 2 pixels inside the corner of the border rectangle, near
                ' the top-left of the control.
                PaintErrorFlag(g, R.X + 2, R.Y + 2)
            End With


        End Sub


        ''' <summary>Paint Error flag - Displays a red dot in bottom left corner</summary>
        Protected Sub PaintErrorFlag(ByVal g As Graphics, ByVal x As Integer, ByVal y As Integer)
            ' The dot is shown only in run mode. Because And does not short-circuit, _Page is read
            ' even when the flag is off, so the control must be initialised.
            If _Page.EditMode = PAGEEDIT_MODE.RUN And _ErrorFlag Then
                ' An 11-pixel white disc acts as a halo, and the 7-pixel coloured dot is offset by
                ' 2, which centres it (2 + 7 + 2 = 11).
                g.FillEllipse(Brushes.White, New Rectangle(x, y, 11, 11))
                g.FillEllipse(_ErrorFlagBrush, New Rectangle(x + 2, y + 2, 7, 7))
            End If
        End Sub

        ''' <summary>PaintFocus</summary>
        Protected Sub PaintFocus(ByVal g As Graphics, Optional ByVal Offset As Byte = 0)
            Dim R As Rectangle

            ' Focus is drawn only in run mode, so design-mode selection does not show it.
            If _HasFocus And _Page.EditMode = PAGEEDIT_MODE.RUN Then
                R = _ClientRect
                ' A negative inflate shrinks the rectangle by Offset on every side. Example: a
                ' client rect at (1,1) sized 78x28 with offset 4 becomes (5,5) sized 70x20.
                R.Inflate(-Offset, -Offset)


                If _HasFocus Then
                    ControlPaint.DrawFocusRectangle(g, R)
                End If
            End If
        End Sub

        ''' <summary>Raises the ResizeAllowedChanged event</summary>
        Protected Sub OnResizeAllowedChanged()
            ' The control passes itself to handlers so they can tell which control's resize rules
            ' changed.
            RaiseEvent ResizeAllowedChanged(Me)
        End Sub

        ''' <summary>Raises the ActiveBoundSourceChanged event</summary>
        Protected Sub OnActiveBoundSourceChanged()
            RaiseEvent ActiveBoundSourceChanged(Me)
        End Sub

        ''' <summary>Called once the control has been initialised</summary>
        Protected Overridable Sub OnInitialised()

        End Sub

#End Region 'Protected Methods

#Region " Instance Private Methods "

        ''' <summary>Updates the TextOrigin</summary>
        ''' <remarks>Used for 3d controls which require constant refresh</remarks>
        Protected Sub UpdateTextOrigin()
            ' Maps the alignment's vertical part to LineAlignment (Top→Near, Middle→Center,
            ' Bottom→Far) and its horizontal part to Alignment in the same way. A value with no
            ' matching case leaves the previous format unchanged.
            Select Case _TextAlign
                Case ContentAlignment.TopLeft
                    _StringFormat.LineAlignment = StringAlignment.Near
                    _StringFormat.Alignment = StringAlignment.Near
                Case ContentAlignment.TopCenter
                    _StringFormat.LineAlignment = StringAlignment.Near
                    _StringFormat.Alignment = StringAlignment.Center
                Case ContentAlignment.TopRight
                    _StringFormat.LineAlignment = StringAlignment.Near
                    _StringFormat.Alignment = StringAlignment.Far
                Case ContentAlignment.MiddleLeft
                    _StringFormat.LineAlignment = StringAlignment.Center
                    _StringFormat.Alignment = StringAlignment.Near
                Case ContentAlignment.MiddleCenter
                    _StringFormat.LineAlignment = StringAlignment.Center
                    _StringFormat.Alignment = StringAlignment.Center
                Case ContentAlignment.MiddleRight
                    _StringFormat.LineAlignment = StringAlignment.Center
                    _StringFormat.Alignment = StringAlignment.Far
                Case ContentAlignment.BottomLeft
                    _StringFormat.LineAlignment = StringAlignment.Far
                    _StringFormat.Alignment = StringAlignment.Near
                Case ContentAlignment.BottomCenter
                    _StringFormat.LineAlignment = StringAlignment.Far
                    _StringFormat.Alignment = StringAlignment.Center
                Case ContentAlignment.BottomRight
                    _StringFormat.LineAlignment = StringAlignment.Far
                    _StringFormat.Alignment = StringAlignment.Far
            End Select
            ' The text area is a copy of the client rectangle, so captions are laid out inside the
            ' border.
            _TextRect.X = _ClientRect.X
            _TextRect.Y = _ClientRect.Y
            _TextRect.Height = _ClientRect.Height
            _TextRect.Width = _ClientRect.Width
        End Sub

        ''' <summary>Updates ClientRect property when ever the border width is changed</summary>
        ''' <remarks>Defines the rectangle to draw text</remarks>
        Private Sub UpdateClientRect()
            ' Insets the rectangle by the border width plus one pixel on each side. Example: a
            ' 100-pixel-wide control with border 2 gives X=3 and Width=100-4-2=94.
            _ClientRect.X = CInt(_BorderPen.Width + 1)
            _ClientRect.Y = CInt(_BorderPen.Width + 1)
            _ClientRect.Width = CInt(Me.Width - (_BorderPen.Width * 2) - 2)
            _ClientRect.Height = CInt(Me.Height - (_BorderPen.Width * 2) - 2)
            ' Every recomputation, from a resize or a border change, ends with a repaint.
            Me.OnInvalidate()
        End Sub

        ''' <summary>Page Mode Changed</summary>
        Private Sub PageEditModeChanged(ByRef Page As IPage, ByVal EditMode As PAGEEDIT_MODE)
            ' Design mode always shows and enables the control, so hidden or disabled items can
            ' still be seen and edited.
            If EditMode = PAGEEDIT_MODE.DESIGN Then
                Me.Cursor = Cursors.Default
                Me.Visible = True
                Me.Enabled = True
            Else
                ' In run mode the hand cursor means the page item's active bound source has an
                ' editable data source. _PageItem is read without a check, so it must be set.
                If Me._PageItem.BoundSources.ActiveBoundSource IsNot Nothing Then
                    If Me._PageItem.BoundSources.ActiveBoundSource.DataSource.Editable Then
                        Me.Cursor = Cursors.Hand
                    Else
                        Me.Cursor = Cursors.Default
                    End If
                Else
                    Me.Cursor = Cursors.Default
                End If
                ' Run mode applies the intended flags held by IsVisible and IsEnabled.
                Me.Visible = _Visible
                Me.Enabled = _Enabled
            End If
        End Sub

        ''' <summary>Base_Resize</summary>
        Private Sub Base_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
            ' Keeps the client rectangle in step with the control's size. Resized is not called
            ' here; only BorderWidth calls it.
            UpdateClientRect()
        End Sub

#End Region 'Private Methods


    End Class

End Namespace

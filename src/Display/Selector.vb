' Wraps one page control in a hatched frame with eight resize grips, keeps the frame aligned
' around that control, and turns left-button drags into moves or resizes of it. SetControl hooks
' the control's size and location events so the frame follows every bounds change. For
' non-container controls it also hooks the mouse events, so dragging the control body moves it.
' Mouse down claims the drag by storing this selector and the hit grip index, or -1 for a move, in
' shared SelectorGroup fields, and mouse up clears them. Resizes set bounds on every mouse move,
' while moves draw a dashed screen frame and set the location on mouse up.
Imports Zeus_UI_Comp.Display.Controls

Namespace Display

    Public Class Selector

#Region "Grip Object"

        ''' <summary>
        ''' One square handle whose rectangle is held in selector client coordinates. Refresh must
        ''' run after every selector size change, or drawing and hit testing use the old place.
        ''' </summary>
        Public Class Grip

            ''' <summary>
            ''' The order of the values matches the indexes 0 to 7 the selector gives its grips, and
            ''' RefreshGrips relies on that when it disables grips by index.
            ''' </summary>
            Public Enum GRIP_POSITION As Byte
                TOP_LEFT = 0
                TOP_CENTER
                TOP_RIGHT
                MIDDLE_LEFT
                MIDDLE_RIGHT
                BOTTOM_LEFT
                BOTTOM_CENTER
                BOTTOM_RIGHT
            End Enum

            Private _Selector As Selector
            Private _Rectangle As Rectangle
            ''' <summary>
            ''' Slot in the selector's grip array; mouse down stores it in the group as the grip
            ''' that drives a resize.
            ''' </summary>
            Public Index As Integer
            Public Position As GRIP_POSITION
            ''' <summary>
            ''' Enabled and Visible are set by RefreshGrips; a grip that is hidden or disabled fails
            ''' HitTest, so it can't start a resize.
            ''' </summary>
            Public Enabled As Boolean = True
            Public Visible As Boolean = True
            ''' <summary>
            ''' Default hover cursor, replaced in the constructor by one that points along the
            ''' grip's resize direction.
            ''' </summary>
            Public Cursor As Cursor = Cursors.SizeAll
            Private _GripPen As New Pen(Color.Black)
            Private _GripBrush As New SolidBrush(Color.White)
            Private _GripBrushDisabled As New SolidBrush(Color.LightGray)

            Public Sub New(ByRef Sel As Selector, ByVal Index As Integer, ByVal GripPos As GRIP_POSITION)

                _Selector = Sel
                Me.Index = Index
                Me.Position = GripPos

                ' Corners get diagonal cursors, with top-left and bottom-right sharing one
                ' diagonal and top-right and bottom-left the other; edge centres get vertical or
                ' horizontal cursors.
                Select Case Me.Position
                    Case GRIP_POSITION.TOP_LEFT
                        Me.Cursor = Cursors.SizeNWSE
                    Case GRIP_POSITION.TOP_CENTER
                        Me.Cursor = Cursors.SizeNS
                    Case GRIP_POSITION.TOP_RIGHT
                        Me.Cursor = Cursors.SizeNESW
                    Case GRIP_POSITION.MIDDLE_LEFT
                        Me.Cursor = Cursors.SizeWE
                    Case GRIP_POSITION.MIDDLE_RIGHT
                        Me.Cursor = Cursors.SizeWE
                    Case GRIP_POSITION.BOTTOM_LEFT
                        Me.Cursor = Cursors.SizeNESW
                    Case GRIP_POSITION.BOTTOM_CENTER
                        Me.Cursor = Cursors.SizeNS
                    Case GRIP_POSITION.BOTTOM_RIGHT
                        Me.Cursor = Cursors.SizeNWSE
                End Select

            End Sub

            ''' <summary>
            ''' Draws nothing while hidden; otherwise fills white only when the grip is enabled and
            ''' the selector has focus, light gray in every other case, then outlines in black.
            ''' </summary>
            Public Sub Draw(ByRef g As Graphics)

                With g

                    If Me.Visible Then

                        If Me.Enabled And _Selector.HasFocus Then
                            .FillRectangle(_GripBrush, _Rectangle)
                        Else
                            .FillRectangle(_GripBrushDisabled, _Rectangle)
                        End If

                        .DrawRectangle(_GripPen, _Rectangle)

                    End If

                End With

            End Sub

            ''' <summary>
            ''' Places the square at a corner or edge centre inside the selector. The "- 1" keeps
            ''' right and bottom grips inside the client area, since DrawRectangle outlines one
            ''' pixel past the fill: for a selector 118 wide and grips 8 wide, TOP_RIGHT starts at
            ''' 118 - 8 - 1 = 109 and TOP_CENTER at CInt(59 - 4 - 1) = 54.
            ''' </summary>
            Public Sub Refresh()

                With _Selector

                    Select Case Me.Position

                        Case GRIP_POSITION.TOP_LEFT
                            Me._Rectangle = New Rectangle(0, 0, .GripWidth, .GripWidth)
                        Case GRIP_POSITION.TOP_CENTER
                            Me._Rectangle = New Rectangle(CInt(.Width / 2 - .GripWidth / 2 - 1), 0, .GripWidth, .GripWidth)
                        Case GRIP_POSITION.TOP_RIGHT
                            Me._Rectangle = New Rectangle(.Width - .GripWidth - 1, 0, .GripWidth, .GripWidth)
                        Case GRIP_POSITION.MIDDLE_LEFT
                            Me._Rectangle = New Rectangle(0, CInt(.Height / 2 - .GripWidth / 2 - 1), .GripWidth, .GripWidth)
                        Case GRIP_POSITION.MIDDLE_RIGHT
                            Me._Rectangle = New Rectangle(.Width - .GripWidth - 1, CInt(.Height / 2 - .GripWidth / 2 - 1), .GripWidth, .GripWidth)
                        Case GRIP_POSITION.BOTTOM_LEFT
                            Me._Rectangle = New Rectangle(0, .Height - .GripWidth - 1, .GripWidth, .GripWidth)
                        Case GRIP_POSITION.BOTTOM_CENTER
                            Me._Rectangle = New Rectangle(CInt(.Width / 2 - .GripWidth / 2 - 1), .Height - .GripWidth - 1, .GripWidth, .GripWidth)
                        Case GRIP_POSITION.BOTTOM_RIGHT
                            Me._Rectangle = New Rectangle(.Width - .GripWidth - 1, .Height - .GripWidth - 1, .GripWidth, .GripWidth)

                    End Select
                End With

            End Sub


            ''' <summary>
            ''' Only visible, enabled grips report hits, and the coordinates must be selector client
            ''' coordinates.
            ''' </summary>
            Public Function HitTest(ByVal x As Integer, ByVal y As Integer) As Boolean
                If Me.Visible And Me.Enabled Then
                    Return _Rectangle.Contains(x, y)
                End If
                ' Returning Nothing from a Boolean function gives False.
                Return Nothing
            End Function


        End Class

#End Region

#Region "Private Members"

        Private _SelectorGroup As SelectorGroup
        ''' <summary>
        ''' Grip size in pixels and also the frame thickness: the frame reaches one grip width plus
        ''' one pixel past each side of the control, as Control_Resize and OnResize both compute.
        ''' </summary>
        Private _GripWidth As Byte = 8
        Private _HasFocus As Boolean
        Private _Control As Base
        ''' <summary>
        ''' Eight slots, indexes 0 to 7, filled in GRIP_POSITION order by the constructor.
        ''' </summary>
        Private _Grips(7) As Grip
        ''' <summary>
        ''' Hatched over a transparent background, so a quarter of the frame pixels show dark gray.
        ''' </summary>
        Private _Border As New System.Drawing.Drawing2D.HatchBrush(Drawing2D.HatchStyle.Percent25, Color.DarkGray, Color.Transparent)
        ''' <summary>
        ''' Last pointer position handled while dragging; a move event reporting the same point is
        ''' skipped.
        ''' </summary>
        Private _LastCurLocX As Integer
        Private _LastCurLocY As Integer
        ''' <summary>
        ''' _StartMoving is set by the first qualifying move after mouse down and _Moving once a
        ''' dashed frame has actually been drawn, so mouse up only erases a frame that exists.
        ''' </summary>
        Private _StartMoving As Boolean = False
        Private _Moving As Boolean = False
        ''' <summary>
        ''' Screen-coordinate rectangle of the dashed move preview; its size is set on mouse down
        ''' from the control, its location on each move.
        ''' </summary>
        Private _MoveRect As New Rectangle
        ''' <summary>
        ''' Pointer offset from the control's top-left corner at mouse down, in selector
        ''' coordinates.
        ''' </summary>
        Private _MoveXOffset As Integer
        Private _MoveYOffset As Integer
        Private _Resizing As Boolean = False
        ''' <summary>
        ''' Snapshot at mouse down of the control's bounds in its parent and of the pointer in
        ''' selector coordinates; every resize step starts from these, so each size is computed from
        ''' the total pointer travel rather than built up step by step.
        ''' </summary>
        Private _ResizeX As Integer
        Private _ResizeY As Integer
        Private _ResizeWidth As Integer
        Private _ResizeHeight As Integer
        Private _ResizeXOffset As Integer
        Private _ResizeYOffset As Integer
        Private _CreatedDate As Date = Now
        ''' <summary>
        ''' Set at the end of Dispose; SetControl checks it and does nothing afterwards.
        ''' </summary>
        Public _Disposed As Boolean = False

#End Region

#Region "Events"

        ''' <summary>
        ''' The three mouse events are raised only by the selector that claimed the current drag in
        ''' the group.
        ''' </summary>
        Public Event HasFocusChanged(ByRef Sel As Selector, ByVal HasFocus As Boolean)
        Public Event ControlDeleted(ByRef Sel As Selector, ByVal PageItem As Zeus_Hardware.Display.PageItem.Base)
        Public Event SelectorMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Public Event SelectorMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Public Event SelectorMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Public Event ControlCreated(ByRef Sel As Selector, ByVal PageItem As Zeus_Hardware.Display.PageItem.Base)

#End Region

        ''' <summary>
        ''' Grips are created before InitializeComponent so that OnResize, which refreshes every
        ''' grip, finds all eight if the component is sized during initialisation. The group is
        ''' stored last; Dispose later reaches the page form through it.
        ''' </summary>
        Public Sub New(ByRef SelectorGroup As SelectorGroup)

            _Grips(0) = New Grip(Me, 0, Grip.GRIP_POSITION.TOP_LEFT)
            _Grips(1) = New Grip(Me, 1, Grip.GRIP_POSITION.TOP_CENTER)
            _Grips(2) = New Grip(Me, 2, Grip.GRIP_POSITION.TOP_RIGHT)
            _Grips(3) = New Grip(Me, 3, Grip.GRIP_POSITION.MIDDLE_LEFT)
            _Grips(4) = New Grip(Me, 4, Grip.GRIP_POSITION.MIDDLE_RIGHT)
            _Grips(5) = New Grip(Me, 5, Grip.GRIP_POSITION.BOTTOM_LEFT)
            _Grips(6) = New Grip(Me, 6, Grip.GRIP_POSITION.BOTTOM_CENTER)
            _Grips(7) = New Grip(Me, 7, Grip.GRIP_POSITION.BOTTOM_RIGHT)

            Call Me.InitializeComponent()

            ' Paints everything in WM_PAINT into a back buffer, so the frame doesn't flicker while
            ' it follows a resizing control.
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer, True)

            _SelectorGroup = SelectorGroup

        End Sub

#Region "Properties"

        ''' <summary>
        ''' Setting goes through SetControl, which rebinds the event handlers and repositions the
        ''' frame.
        ''' </summary>
        Public Property Control() As Controls.Base
            Get
                Return Me._Control
            End Get
            Set(ByVal value As Controls.Base)
                Call Me.SetControl(value)
            End Set
        End Property

        ''' <summary>
        ''' Reads the wrapped control's flag; with no control the getter returns Nothing, that is
        ''' False, and the setter does nothing. Setting refreshes the grips so they hide or show at
        ''' once.
        ''' </summary>
        Public Property Locked() As Boolean
            Get
                If Not _Control Is Nothing Then
                    Return _Control.Locked
                End If
                Return Nothing
            End Get
            Set(ByVal value As Boolean)
                If Not _Control Is Nothing Then
                    _Control.Locked = value
                    Call Me.RefreshGrips()
                End If
            End Set
        End Property

        Public ReadOnly Property GripWidth() As Byte
            Get
                Return _GripWidth
            End Get
        End Property

        ''' <summary>
        ''' Only a real change refreshes grips and raises HasFocusChanged, so assigning the same
        ''' value again fires no event.
        ''' </summary>
        Public Property HasFocus() As Boolean
            Get
                Return _HasFocus
            End Get
            Set(ByVal value As Boolean)
                If _HasFocus <> value Then
                    _HasFocus = value
                    Call Me.RefreshGrips()
                    RaiseEvent HasFocusChanged(Me, _HasFocus)
                End If
            End Set
        End Property

#End Region

#Region "Public Methods"

        ''' <summary>
        ''' Ignored after Dispose. A new control is bound in a fixed order: the old one is released,
        ''' which hides the selector, so Visible is turned back on; the frame is sized around the
        ''' new control, grips are refreshed, and leftover drag state is cleared before handlers are
        ''' added.
        ''' </summary>
        Public Sub SetControl(ByRef ctl As Base)

            If _Disposed Then
                Exit Sub
            End If

            If Not ctl Is Nothing Then

                ' An item held before is let go first, so its events no longer drive the selector.
                If Not Me._Control Is Nothing Then Call Me.SetControl(Nothing)
                Me.Visible = True

                Me._Control = ctl
                ' Called directly because binding raises no Resize event; it sets the selector
                ' bounds, grips and region before anything paints.
                Call Control_Resize(Me._Control, New System.EventArgs())
                Call Me.RefreshGrips()

                Me._StartMoving = False
                Me._Moving = False
                Me._Resizing = False

                AddHandler _Control.Resize, AddressOf Control_Resize
                AddHandler _Control.LocationChanged, AddressOf Control_Resize
                ' Mouse handlers go on non-container controls only, so pressing anywhere on such a
                ' control runs the same drag handlers. GetGrip ignores those events because their
                ' sender is the control, so they always act as a move.
                If Not _Control.IsContainer Then
                    AddHandler _Control.MouseDown, AddressOf Selector_MouseDown
                    AddHandler _Control.MouseMove, AddressOf Selector_MouseMove
                    AddHandler _Control.MouseUp, AddressOf Selector_MouseUp
                End If
                AddHandler _Control.ResizeAllowedChanged, AddressOf Control_ResizeAllowedChanged
            Else

                If Not Me._Control Is Nothing Then
                    RemoveHandler Me._Control.Resize, AddressOf Control_Resize
                    RemoveHandler Me._Control.LocationChanged, AddressOf Control_Resize
                    RemoveHandler Me._Control.MouseDown, AddressOf Selector_MouseDown
                    RemoveHandler Me._Control.MouseMove, AddressOf Selector_MouseMove
                    RemoveHandler Me._Control.MouseUp, AddressOf Selector_MouseUp
                    RemoveHandler Me._Control.ResizeAllowedChanged, AddressOf Control_ResizeAllowedChanged
                End If

                Me._Control = Nothing

                Me.Visible = False

            End If

        End Sub

        ''' <summary>
        ''' Grips are refreshed before the base repaint so the paint uses their current visibility
        ''' and enabled state.
        ''' </summary>
        Public Overrides Sub Refresh()

            RefreshGrips()
            MyBase.Refresh()

        End Sub

        ''' <summary>
        ''' The page item is deleted first, then the control is detached from its parent and
        ''' disposed; the event carries the page item read from the disposed control.
        ''' </summary>
        Public Sub DeleteControl()

            If Not _Control Is Nothing Then
                If Not _Control.PageItem Is Nothing Then
                    _Control.PageItem.Delete()
                End If

                _Control.Parent.Controls.Remove(_Control)
                _Control.Dispose()
                RaiseEvent ControlDeleted(Me, _Control.PageItem)

            End If


        End Sub

        ''' <summary>
        ''' Unhooks the control as SetControl(Nothing) does, removes the selector from the page
        ''' form, drops the group and disposes the base control. The group must still be set when
        ''' this runs, since the page form is reached through it; _Disposed is set last.
        ''' </summary>
        Public Overloads Sub Dispose()

            If Not Me._Control Is Nothing Then
                RemoveHandler Me._Control.Resize, AddressOf Control_Resize
                RemoveHandler Me._Control.LocationChanged, AddressOf Control_Resize
                RemoveHandler Me._Control.MouseDown, AddressOf Selector_MouseDown
                RemoveHandler Me._Control.MouseMove, AddressOf Selector_MouseMove
                RemoveHandler Me._Control.MouseUp, AddressOf Selector_MouseUp
                RemoveHandler Me._Control.ResizeAllowedChanged, AddressOf Control_ResizeAllowedChanged

                Me._Control = Nothing
            End If

            _SelectorGroup.Page.Form.Controls.Remove(Me)

            _SelectorGroup = Nothing

            Call MyBase.Dispose(True)

            _Disposed = True

        End Sub

#End Region

#Region "Overrides"

        ''' <summary>
        ''' The hatch fill covers the whole client rectangle but shows only inside the frame-shaped
        ''' Region built by OnResize; grips are drawn over it in index order.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)

            Dim gGrip As Graphics
            Dim GripIdx As Byte

            With e.Graphics

                .FillRectangle(_Border, 0, 0, Me.Size.Width, Me.Height)

                For GripIdx = 0 To _Grips.Length - 1
                    gGrip = e.Graphics
                    _Grips(GripIdx).Draw(gGrip)
                Next

            End With

        End Sub

        ''' <summary>
        ''' Repositions every grip for the new size, queues a repaint and rebuilds the window
        ''' region. The path holds an outer and an inner rectangle; with GraphicsPath's default
        ''' alternate fill mode their overlap becomes a hole, leaving a ring one grip width plus one
        ''' pixel wide.
        ''' </summary>
        Protected Overrides Sub OnResize(e As System.EventArgs)

            Dim gPath As New Drawing2D.GraphicsPath
            Dim Grip As Byte

            For Grip = 0 To _Grips.Length - 1
                _Grips(Grip).Refresh()
            Next

            Call Me.Invalidate()

            With gPath
                .AddRectangle(New Rectangle(0, 0, Me.Width, Me.Height))
                ' For a 118 by 48 selector with grips 8 wide the hole is at (9, 9) and 100 by 30,
                ' exactly where the control lies, so clicks there reach the control instead of the
                ' selector.
                .AddRectangle(New Rectangle(_GripWidth + 1, _GripWidth + 1, Me.Width - _GripWidth * 2 - 2, Me.Height - _GripWidth * 2 - 2))
            End With

            Me.Region = New Region(gPath)

        End Sub

#End Region

#Region "Event Handlers"

        ''' <summary>
        ''' Handles both Resize and LocationChanged of the control. The selector extends one grip
        ''' width plus one pixel past each side: a control at page location (50, 40) sized 100 by 30
        ''' gives a selector at (41, 31) sized 118 by 48. OnResize is called directly so grips and
        ''' region are rebuilt even when SetBounds keeps the size and raises no resize.
        ''' </summary>
        Private Sub Control_Resize(ByVal sender As Object, ByVal e As EventArgs)

            Dim Left As Integer
            Dim Top As Integer
            Dim Width As Integer
            Dim Height As Integer

            Left = _Control.PageLocation.X - Me._GripWidth - 1
            Top = _Control.PageLocation.Y - Me._GripWidth - 1
            Width = _Control.Width + Me._GripWidth * 2 + 2
            Height = _Control.Height + Me._GripWidth * 2 + 2

            Call Me.SetBounds(Left, Top, Width, Height)

            Call OnResize(e)

        End Sub

        ''' <summary>
        ''' Resize permissions decide which grips are enabled, so the grips are recomputed and
        ''' repainted.
        ''' </summary>
        Private Sub Control_ResizeAllowedChanged(ByRef Control As Base)
            Call RefreshGrips()
        End Sub


        ''' <summary>
        ''' With no left button it only picks the hover cursor. With the left button, an unlocked
        ''' control and a moved pointer, it resizes the control, draws the move preview, or arms a
        ''' move.
        ''' </summary>
        Public Sub Selector_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove

            Dim Grip As Grip

            ' Used for the hover cursor; it is Nothing when the sender is the control or no
            ' enabled grip is under the pointer.
            Grip = Me.GetGrip(sender, e.X, e.Y)

' From here on a runtime error skips to the next statement instead of leaving the handler.
On Error Resume Next

            If (e.Button = System.Windows.Forms.MouseButtons.Left) And Not _Control.Locked And ((Me._LastCurLocX <> e.X) Or (Me._LastCurLocY <> e.Y)) Then

                Me._LastCurLocX = e.X
                Me._LastCurLocY = e.Y

                Dim X As Integer
                Dim Y As Integer
                Dim Width As Integer
                Dim Height As Integer

                ' The grip comes from the group rather than from a hit test, so the resize keeps
                ' going after the pointer leaves the grip. Each step restarts from the mouse-down
                ' bounds snapshot.
                If Me._Resizing Then

                    X = Me._ResizeX
                    Y = Me._ResizeY
                    Width = Me._ResizeWidth
                    Height = Me._ResizeHeight

                    Select Case Me._Grips(_SelectorGroup._ControlGrip).Position

                        Case Grip.GRIP_POSITION.TOP_LEFT
                            ' Left and top grips move the edge: the pointer travel since mouse
                            ' down, shifted by one grip width plus one to reach the control's
                            ' edge, goes through screen coordinates into the parent's. X is capped
                            ' at the original right edge and width gets the difference, so with
                            ' left 50 and width 100, X stops at 150 and width at 0. The top edge
                            ' does the same with Y and height.
                            X = _Control.Parent.PointToClient(Me.PointToScreen(New Point(e.X - Me._ResizeXOffset + Me._GripWidth + 1, Me._ResizeYOffset))).X
                            If X > (Me._ResizeX + Me._ResizeWidth) Then X = Me._ResizeX + Me._ResizeWidth
                            Y = _Control.Parent.PointToClient(Me.PointToScreen(New Point(Me._ResizeX, e.Y - Me._ResizeYOffset + Me._GripWidth + 1))).Y
                            If Y > (Me._ResizeY + Me._ResizeHeight) Then Y = Me._ResizeY + Me._ResizeHeight
                            Height = Me._ResizeHeight + (Me._ResizeY - Y)
                            Width = Me._ResizeWidth + (Me._ResizeX - X)

                        Case Grip.GRIP_POSITION.TOP_CENTER
                            Y = _Control.Parent.PointToClient(Me.PointToScreen(New Point(Me._ResizeX, e.Y - Me._ResizeYOffset + Me._GripWidth + 1))).Y
                            If Y > (Me._ResizeY + Me._ResizeHeight) Then Y = Me._ResizeY + Me._ResizeHeight
                            Height = Me._ResizeHeight + (Me._ResizeY - Y)

                        Case Grip.GRIP_POSITION.TOP_RIGHT
                            Y = _Control.Parent.PointToClient(Me.PointToScreen(New Point(Me._ResizeX, e.Y - Me._ResizeYOffset + Me._GripWidth + 1))).Y
                            If Y > (Me._ResizeY + Me._ResizeHeight) Then Y = Me._ResizeY + Me._ResizeHeight
                            Height = Me._ResizeHeight + (Me._ResizeY - Y)

                            ' Right and bottom grips keep the origin and add the pointer travel in
                            ' selector coordinates: pressed at x 110 and now at 130, a width of
                            ' 100 becomes 120.
                            Width = Me._ResizeWidth + (e.X - Me._ResizeXOffset)

                        Case Grip.GRIP_POSITION.MIDDLE_LEFT
                            X = _Control.Parent.PointToClient(Me.PointToScreen(New Point(e.X - Me._ResizeXOffset + Me._GripWidth + 1, Me._ResizeYOffset))).X
                            If X > (Me._ResizeX + Me._ResizeWidth) Then X = Me._ResizeX + Me._ResizeWidth
                            Width = Me._ResizeWidth + (Me._ResizeX - X)

                        Case Grip.GRIP_POSITION.MIDDLE_RIGHT
                            Width = Me._ResizeWidth + (e.X - Me._ResizeXOffset)

                        Case Grip.GRIP_POSITION.BOTTOM_LEFT
                            X = _Control.Parent.PointToClient(Me.PointToScreen(New Point(e.X - Me._ResizeXOffset + Me._GripWidth + 1, Me._ResizeYOffset))).X
                            If X > (Me._ResizeX + Me._ResizeWidth) Then X = Me._ResizeX + Me._ResizeWidth
                            Width = Me._ResizeWidth + (Me._ResizeX - X)
                            Height = Me._ResizeHeight + (e.Y - Me._ResizeYOffset)

                        Case Grip.GRIP_POSITION.BOTTOM_RIGHT
                            Width = Me._ResizeWidth + (e.X - Me._ResizeXOffset)
                            Height = Me._ResizeHeight + (e.Y - Me._ResizeYOffset)

                        Case Grip.GRIP_POSITION.BOTTOM_CENTER
                            Height = Me._ResizeHeight + (e.Y - Me._ResizeYOffset)

                    End Select

                    ' Clamps and snaps the proposed bounds; SetBounds then fires the control's
                    ' Resize or LocationChanged, which moves this selector around it.
                    Call CheckResizeBounds(X, Y, Width, Height)

                    _Control.SetBounds(X, Y, Width, Height)

                ElseIf Me._StartMoving Then

                    ' Reversible frames are drawn straight on the screen, so drawing the previous
                    ' rectangle again erases it before the new one goes down.
                    If Me._Moving Then
                        ControlPaint.DrawReversibleFrame(_MoveRect, Color.Black, System.Windows.Forms.FrameStyle.Dashed)
                    End If

                    Me._Moving = True
                    ' The pointer minus the mouse-down offset gives the control's new top-left in
                    ' selector coordinates. Pressed at (20, 15) with grips 8 wide, the offsets are
                    ' (11, 6); moving to (40, 25) gives (29, 19), the control's original (9, 9)
                    ' shifted by (20, 10). That point is taken to screen, then clamped and
                    ' snapped.
                    Me._MoveRect.Location = Me.CheckMoveLocation(Me.PointToScreen(New Point(e.X - Me._MoveXOffset, e.Y - Me._MoveYOffset)))

                    ControlPaint.DrawReversibleFrame(_MoveRect, Color.Black, System.Windows.Forms.FrameStyle.Dashed)

                Else

                    ' The first qualifying move only arms the move, so a plain click never draws a
                    ' frame or moves the control.
                    Me._StartMoving = True

                End If

                If _SelectorGroup._ControlSelector Is Me Then
                    RaiseEvent SelectorMouseMove(Me, e)
                End If

            Else

                ' Hover cursor: the grip's direction cursor over an enabled grip, otherwise the
                ' move cursor.
                If Not Grip Is Nothing Then
                    Me.Cursor = Grip.Cursor
                Else
                    Me.Cursor = Cursors.SizeAll
                End If

            End If

        End Sub

        ''' <summary>
        ''' Claims the drag for this selector if no selector in the group holds it, storing the hit
        ''' grip's index or -1. A selector that didn't claim the drag still uses the grip already
        ''' stored in the group to prepare its own move or resize.
        ''' </summary>
        Public Sub Selector_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown

            If (e.Button = System.Windows.Forms.MouseButtons.Left) And Not _Control.Locked Then

                Dim Grip As Grip = Me.GetGrip(sender, e.X, e.Y)

                If _SelectorGroup._ControlSelector Is Nothing Then
                    _SelectorGroup._ControlSelector = Me
                    Grip = Me.GetGrip(sender, e.X, e.Y)
                    If Not Grip Is Nothing Then
                        _SelectorGroup._ControlGrip = Grip.Index
                    Else
                        _SelectorGroup._ControlGrip = -1
                    End If
                End If

                ' -1 means a move: the offset to the control's corner and the control size are
                ' kept for the preview. Otherwise the pointer and the control's bounds in its
                ' parent are saved for resizing.
                If _SelectorGroup._ControlGrip = -1 Then

                    _MoveXOffset = e.X - Me._GripWidth - 1
                    _MoveYOffset = e.Y - Me._GripWidth - 1
                    _MoveRect.Size = New Size(_Control.Width, _Control.Height)

                Else

                    _Resizing = True
                    _ResizeXOffset = e.X
                    _ResizeYOffset = e.Y
                    _ResizeX = _Control.Left
                    _ResizeY = _Control.Top
                    _ResizeWidth = _Control.Width
                    _ResizeHeight = _Control.Height

                End If

                If _SelectorGroup._ControlSelector Is Me Then RaiseEvent SelectorMouseDown(Me, e)


            End If

        End Sub

        Public Sub Selector_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp


            ' Ends a drag: erases the last preview and moves the control, clears the resize flag,
            ' raises the event if this selector owns the drag, then releases the group's claim.
            ' Any selector that gets this left-button mouse up releases the claim, not only the
            ' owner.
            If (e.Button = System.Windows.Forms.MouseButtons.Left) And Not _Control.Locked Then

                _StartMoving = False

                If _Moving Then

                    _Moving = False

                    ControlPaint.DrawReversibleFrame(_MoveRect, Color.Black, System.Windows.Forms.FrameStyle.Dashed)

                    ' _MoveRect is in screen coordinates, so its corner is converted into the
                    ' parent's client coordinates; the location change fires LocationChanged,
                    ' which brings the selector along.
                    _Control.Location = _Control.Parent.PointToClient(_MoveRect.Location)
                    _Control.Refresh()

                End If

                If _Resizing Then
                    _Resizing = False

                    ' Bug in .Net draw reversible frame, erases frame on screen in Cursor was used as a resize cursor
                    ' lets make it re-draw on mouse up after a resize.
                    Me.Visible = True

                End If

                If _SelectorGroup._ControlSelector Is Me Then RaiseEvent SelectorMouseUp(Me, e)

                ' Clearing owner and grip here is what lets the next mouse down claim a new drag.
                _SelectorGroup._ControlSelector = Nothing
                _SelectorGroup._ControlGrip = -1

            End If

        End Sub

#End Region

#Region "Private Methods"

        ''' <summary>
        ''' Does nothing without a control. Locked hides every grip; unfocused shows all as
        ''' disabled, gray and not hit-testable; focused enables all, then disables those the resize
        ''' mode forbids.
        ''' </summary>
        Private Sub RefreshGrips()

            If Not Me._Control Is Nothing Then

                Dim GripIdx As Byte

                If Me._Control.Locked Then

                    For GripIdx = 0 To _Grips.Length - 1
                        _Grips(GripIdx).Visible = False
                    Next

                Else

                    If Me._HasFocus Then

                        For GripIdx = 0 To _Grips.Length - 1
                            _Grips(GripIdx).Visible = True
                            _Grips(GripIdx).Enabled = True
                        Next

                        ' BOTH keeps all eight enabled, HORIZONTAL only middle-left and
                        ' middle-right (3 and 4), VERTICAL only top-center and bottom-center (1
                        ' and 6), NONE none; disabled grips still draw, in gray.
                        Select Case Me._Control.ResizeAllowed

                            Case RESIZE_TYPE.BOTH

                            Case RESIZE_TYPE.HORIZONTAL
                                _Grips(0).Enabled = False
                                _Grips(1).Enabled = False
                                _Grips(2).Enabled = False
                                _Grips(5).Enabled = False
                                _Grips(6).Enabled = False
                                _Grips(7).Enabled = False

                            Case RESIZE_TYPE.VERTICAL
                                _Grips(0).Enabled = False
                                _Grips(2).Enabled = False
                                _Grips(3).Enabled = False
                                _Grips(4).Enabled = False
                                _Grips(5).Enabled = False
                                _Grips(7).Enabled = False

                            Case RESIZE_TYPE.NONE
                                _Grips(0).Enabled = False
                                _Grips(1).Enabled = False
                                _Grips(2).Enabled = False
                                _Grips(3).Enabled = False
                                _Grips(4).Enabled = False
                                _Grips(5).Enabled = False
                                _Grips(6).Enabled = False
                                _Grips(7).Enabled = False

                        End Select

                    Else

                        For GripIdx = 0 To _Grips.Length - 1
                            _Grips(GripIdx).Visible = True
                            _Grips(GripIdx).Enabled = False
                        Next

                    End If

                    Call Me.Invalidate()

                End If
            End If

        End Sub

        ''' <summary>
        ''' Grip rectangles are in selector coordinates, so only events raised by the selector
        ''' itself are tested; events from the control give Nothing, which callers treat as a move.
        ''' The first hit in index order wins.
        ''' </summary>
        Private Function GetGrip(ByVal sender As Object, ByVal x As Integer, ByVal y As Integer) As Grip

            If sender Is Me Then
                Dim GripIdx As Byte
                For GripIdx = 0 To _Grips.Length - 1
                    If _Grips(GripIdx).HitTest(x, y) Then
                        Return _Grips(GripIdx)
                    End If
                Next
            End If

            Return Nothing

        End Function


#End Region

#Region "Move-Resize Methods"

        ''' <summary>
        ''' Takes and returns screen coordinates, since _MoveRect is drawn on the screen, but clamps
        ''' and snaps in the parent's client coordinates.
        ''' </summary>
        Private Function CheckMoveLocation(ByVal Location As Point) As Point

            Dim x As Integer
            Dim y As Integer

            Location = _Control.Parent.PointToClient(Location)

            ' Point.X is a property; passing it ByRef makes Visual Basic copy the adjusted value
            ' back into Location after the call.
            Me.CheckXBoundary(Location.X)
            Me.CheckYBoundary(Location.Y)

            If _SelectorGroup.Page.SnapToGrid Then

                ' Locations are all relative to the top left corner of the page,
                ' taking into consideration any offset the thing being moved has
                ' to the top left corner of the page.
                x = _SelectorGroup.Page.AutoScrollPosition.X Mod _SelectorGroup.Page.GridSize
                ' VB Mod keeps the sign of the dividend, and AutoScrollPosition is negative once
                ' the page is scrolled, so the offset is zero or negative: scrolled by 25 with a
                ' grid of 10 gives -5.
                y = _SelectorGroup.Page.AutoScrollPosition.Y Mod _SelectorGroup.Page.GridSize

                ' Something like this, CInt(Location.X / Snap Size) cause the location
                ' to be converted to a grid point number without a remainder, 5.2 becomes 
                ' 5, 6.1 becomes 6, etc.
                Location.X = CInt(Location.X / _SelectorGroup.Page.GridSize) * _SelectorGroup.Page.GridSize + x
                ' CInt rounds to the nearest integer, halves to even, rather than truncating: with
                ' grid 10 and offset -5, 47 becomes CInt(4.7) * 10 - 5 = 45.
                Location.Y = CInt(Location.Y / _SelectorGroup.Page.GridSize) * _SelectorGroup.Page.GridSize + y

            End If

            Return _Control.Parent.PointToScreen(Location)

        End Function

        ''' <summary>
        ''' Clamps and snaps the resize origin as a move does, then snaps the size only along the
        ''' axes the control may resize: width on BOTH or HORIZONTAL, height on BOTH or VERTICAL,
        ''' neither on NONE. The grid offset is added to sizes too; without scrolling it is 0, and a
        ''' width of 123 with grid 10 becomes 120.
        ''' </summary>
        Private Sub CheckResizeBounds(ByRef x As Integer, ByRef y As Integer, ByRef width As Integer, ByRef height As Integer)

            Me.CheckXBoundary(x)
            Me.CheckYBoundary(y)

            If _SelectorGroup.Page.SnapToGrid Then

                ' Locations are all relative to the top left corner of the page,
                ' taking into consideration any offset the thing being moved has
                ' to the top left corner of the page.
                Dim GridX As Integer = _SelectorGroup.Page.AutoScrollPosition.X Mod _SelectorGroup.Page.GridSize
                Dim GridY As Integer = _SelectorGroup.Page.AutoScrollPosition.Y Mod _SelectorGroup.Page.GridSize

                ' Something like this, CInt(Location.X / Snap Size) cause the location
                ' to be converted to a grid point number without a remainder, 5.2 becomes 
                ' 5, 6.1 becomes 6, etc.
                x = CInt(x / _SelectorGroup.Page.GridSize) * _SelectorGroup.Page.GridSize + GridX
                y = CInt(y / _SelectorGroup.Page.GridSize) * _SelectorGroup.Page.GridSize + GridY

                Select Case _Control.ResizeAllowed

                    Case RESIZE_TYPE.BOTH
                        width = CInt(width / _SelectorGroup.Page.GridSize) * _SelectorGroup.Page.GridSize + GridX
                        height = CInt(height / _SelectorGroup.Page.GridSize) * _SelectorGroup.Page.GridSize + GridY

                    Case RESIZE_TYPE.HORIZONTAL
                        width = CInt(width / _SelectorGroup.Page.GridSize) * _SelectorGroup.Page.GridSize + GridX

                    Case RESIZE_TYPE.VERTICAL
                        height = CInt(height / _SelectorGroup.Page.GridSize) * _SelectorGroup.Page.GridSize + GridY

                End Select


            End If

        End Sub

        ''' <summary>
        ''' Sets a lower limit so x ends at least ParentMargin_X - ContainerOffset. The margin is
        ''' the page scroll position when the control's parent isn't a Base, and 0 inside a Base
        ''' container. With margin 0 and ContainerOffset -16, any x below 16 becomes 16.
        ''' </summary>
        Private Sub CheckXBoundary(ByRef x As Integer)

            Dim ContainerOffset As Integer = _SelectorGroup.Location.X - Me.Location.X - (_GripWidth * 2)
            Dim ParentMargin_X As Integer

            If Not TypeOf _Control.Parent Is Base Then
                ParentMargin_X = _SelectorGroup.Page.AutoScrollPosition.X
            Else
                ParentMargin_X = 0
            End If
            If (x - ParentMargin_X) + ContainerOffset < 0 Then
                x = ParentMargin_X - ContainerOffset
            End If


        End Sub

        ''' <summary>
        ''' Same lower limit as CheckXBoundary, on the vertical axis with Y positions and the
        ''' vertical scroll position.
        ''' </summary>
        Private Sub CheckYBoundary(ByRef y As Integer)

            Dim ContainerOffset As Integer = _SelectorGroup.Location.Y - Me.Location.Y - (_GripWidth * 2)
            Dim ParentMargin_Y As Integer

            If Not TypeOf _Control.Parent Is Base Then
                ParentMargin_Y = _SelectorGroup.Page.AutoScrollPosition.Y
            Else
                ParentMargin_Y = 0
            End If
            If (y - ParentMargin_Y) + ContainerOffset < 0 Then
                y = ParentMargin_Y - ContainerOffset
            End If

        End Sub

#End Region

    End Class

End Namespace

' The host's page window: the IPage and IEditPage the library's display controls are handed. It
' makes one Display.Controls control per page item. RUN refreshes their values at the settings'
' update interval while the simulated device runs (keys D, H and B show DEC, HEX or BIN). DESIGN
' selects with a SelectorGroup (a click selects, Ctrl+click adds, a click on the page clears):
' drag to move, drag a grip to resize, L locks or unlocks, Delete removes. Moves and resizes are
' written to the page items, and the package is saved on close.

Imports System.Drawing
Imports Zeus_UI_Comp.Display
Imports DC = Zeus_UI_Comp.Display.Controls
Imports HD = Zeus_Hardware.Display

''' <summary>
''' Turns one hardware page into a window of display controls that serves as both the run-time
''' display and the design canvas. The constructor fixes the mode and calls Initialise, which fills
''' Made with one control per page item; refresh, clear and every design handler then work through
''' Made or Selection. In RUN, OnShown opens the active device and starts the timer, and each tick
''' refreshes only while the device reports Opened. In DESIGN, per-control handlers copy location
''' and size back into the items, and an uncancelled close saves the package.
''' </summary>
Public Class PageWindow
    Inherits Form
    Implements IPage, IEditPage

    Private ReadOnly _Page As HD.Page
    Private ReadOnly _Reg As Zeus
    Private _HW As HW
    Private _ID As String
    Private _Mode As PAGEEDIT_MODE
    Private _Format As DISPLAY_FORMAT
    Private _View As VIEW_TYPE
    Private _TextSize As TEXT_SIZE
    ''' <summary>
    ''' _Loading is true only while Initialise builds and initialises the controls, which receive
    ''' this page and can read it through Loading.
    ''' </summary>
    Private _Closing, _Loading, _FullScreen, _Docked As Boolean
    Private _SnapToGrid As Boolean = True
    Private _GridSize As Byte = 10
    ''' <summary>The control made for each page item.</summary>
    Friend ReadOnly Made As New Dictionary(Of HD.PageItem.Base, DC.Base)
    ''' <summary>
    ''' Created with this form as its owner; the mouse, key and close handlers in DESIGN query and
    ''' change it.
    ''' </summary>
    Friend ReadOnly Selection As SelectorGroup
    ''' <summary>
    ''' A Forms timer (it has Tick), so ticks run on the UI thread and RefreshPage can touch
    ''' controls directly.
    ''' </summary>
    Private WithEvents _Timer As New Timer

    Public Event SelectedMessageChanged(ByRef Message As IMessage, ByRef DataBusElement As Object) Implements IPage.SelectedMessageChanged
    ''' <summary>
    ''' A listener can veto closing: OnFormClosing passes a fresh CancelEventArgs and copies its
    ''' Cancel back.
    ''' </summary>
    Public Event BaseFormClosing(ByRef Page As IPage, ByVal e As System.ComponentModel.CancelEventArgs) Implements IPage.BaseFormClosing
    Public Event ViewChanged(ByRef Page As IPage, ByVal View As VIEW_TYPE) Implements IPage.ViewChanged
    Public Event DockedChanged(ByRef Page As IPage, ByVal Docked As Boolean) Implements IPage.DockedChanged
    Public Event FullScreenChanged(ByRef Page As IPage, ByVal FullScreen As Boolean) Implements IPage.FullScreenChanged
    Public Event PageEditModeChanged(ByRef Page As IPage, ByVal EditMode As PAGEEDIT_MODE) Implements IPage.PageEditModeChanged
    Public Event PageKeyDown(ByRef Page As IPage, ByVal e As KeyEventArgs) Implements IPage.KeyDown
    Public Event RefreshMessagesChanged(ByRef Page As IPage, ByRef a As ArrayList) Implements IPage.RefreshMessagesChanged

    Public Sub New(ByVal Page As HD.Page, ByVal Design As Boolean, ByVal Reg As Zeus)
        _Page = Page : _Reg = Reg
        ' The mode must be set before Initialise, which uses it to choose between applying
        ' run-time state and attaching design handlers.
        _Mode = If(Design, PAGEEDIT_MODE.DESIGN, PAGEEDIT_MODE.RUN)
        Selection = New SelectorGroup(Me)
        Text = Page.ToString & If(Design, " - design", "")
        ClientSize = New Size(800, 560)
        AutoScroll = True : KeyPreview = True : DoubleBuffered = True
        BackColor = Page.BackColour : ForeColor = Page.ForeColour
        ' The image is loaded only when the path names an existing file; otherwise the page keeps
        ' its plain BackColor.
        If IO.File.Exists(Page.BackgroundImage) Then BackgroundImage = Image.FromFile(Page.BackgroundImage)
        ' The ID joins group and page numbers, e.g. group 2, page 5 gives "2.5"; Parent is passed
        ' as Nothing and is not stored.
        Initialise(Page.PageGroup.HW, Nothing, Page.PageGroup.Number & "." & Page.Number, DISPLAY_FORMAT.DEC, VIEW_TYPE.INSTRUMENT, TEXT_SIZE.NORMAL)
    End Sub

    ''' <summary>Makes the page items' controls, each in its container's control when it has one.</summary>
    Public Function Initialise(ByRef HW As HW, ByRef Parent As Form, ByVal ID As String, ByVal DisplayFormat As DISPLAY_FORMAT, ByVal ViewType As VIEW_TYPE, ByVal TableTextSize As TEXT_SIZE) As Boolean Implements IPage.Initialise
        _HW = HW : _ID = ID : _Format = DisplayFormat : _View = ViewType : _TextSize = TableTextSize
        _Loading = True
        For Each I As HD.PageItem.Base In _Page.PageItems
            Dim C As DC.Base = Make(I)
            ' A child lands inside its container's control only when the container came earlier in
            ' PageItems; with no parent, or a later one, it goes on the form itself.
            If I.Parent IsNot Nothing AndAlso Made.ContainsKey(I.Parent) Then Made(I.Parent).Controls.Add(C) Else Controls.Add(C)
            ' Each later item is raised above earlier ones in its container, so list order becomes
            ' stacking order.
            C.BringToFront()
            C.Initialise(Me, I)
            C.Locked = I.Locked
            If _Mode = PAGEEDIT_MODE.RUN Then
                ' Only RUN applies the item's visibility and enabled state.
                C.IsVisible = I.Visible : C.IsEnabled = I.Enabled
            Else
                AddHandler C.MouseDown, AddressOf Control_MouseDown
                ' These handlers are attached per pass, so each control writes back only its own
                ' item, and a design move or resize edits the package object at once.
                AddHandler C.LocationChanged, Sub() I.Location = C.Location
                AddHandler C.SizeChanged, Sub() I.Size = C.Size
            End If
            ' Assigning by key overwrites rather than throwing if the same item is listed twice.
            Made(I) = C
        Next
        _Loading = False
        Return True
    End Function

    ''' <summary>The control of the item's kind, styled as the item is.</summary>
    Private Function Make(ByVal I As HD.PageItem.Base) As DC.Base
        Dim C As DC.Base
        Select Case I.ControlType
            Case HD.CONTROL_TYPE.PICTURE
                ' The implicit narrowing relies on ControlType matching the item's real class; a
                ' mismatch throws InvalidCastException.
                Dim P As HD.PageItem.Picture = I
                ' A missing image file leaves the picture control empty rather than failing.
                C = New DC.Picture With {.SizeMode = P.SizeMode, .Image = If(IO.File.Exists(P.Image), Image.FromFile(P.Image), Nothing)}
            Case HD.CONTROL_TYPE.SHAPE
                Dim S As HD.PageItem.Shape = I
                C = New DC.Shape With {.Type = S.Type, .LineThickness = S.LineThickness, .FillColor = S.FillColor}
            Case HD.CONTROL_TYPE.ACTION : C = New DC.Button
            Case HD.CONTROL_TYPE.TEXTBOX : C = New DC.TextBox
            Case HD.CONTROL_TYPE.CHART : C = New DC.Chart
            Case HD.CONTROL_TYPE.LED : C = New DC.LED
            Case HD.CONTROL_TYPE.PANEL : C = New DC.Panel
            ' Any other control type falls back to a label.
            Case Else : C = New DC.Label
        End Select
        ' Common styling follows the kind-specific setup and is the same for every kind.
        C.Location = I.Location : C.Size = I.Size
        C.BackColor = I.BackColour : C.ForeColor = I.ForeColour : C.BorderColor = I.BorderColour : C.BorderWidth = I.BorderWidth
        C.Font = I.Font : C.Caption = I.Text : C.TextAlign = I.TextAlign
        C.TabIndex = I.TabIndex : C.TabStop = I.TabStop
        If TypeOf C Is DC.TextBox Then
            ' The textbox's formats and fading start again from these.
            With CType(C, DC.TextBox)
                ' These copies must come after the styling lines above, since they take the
                ' colours and font just set.
                .OriginalForeColor = .ForeColor : .OriginalBackColor = .BackColor : .OriginalBorderColor = .BorderColor
                .OriginalFont = .Font : .OriginalVisible = I.Visible
            End With
        End If
        Return C
    End Function

#Region " RUN "

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        ' Only RUN starts the device; a DESIGN window never opens it.
        If _Mode = PAGEEDIT_MODE.RUN Then TestStarted()
    End Sub

    Public Sub TestStarted() Implements IPage.TestStarted
        ' The threshold is Shared on BaseDataSource, so it applies to every data source at once
        ' and is set before the device opens.
        Zeus_Hardware.Data.BaseDataSource.FreshThreshold = _Reg.FreshThreshold
        _HW.ActiveDevice.Open()
        ' The interval comes from the settings; a Forms timer rejects values below 1.
        _Timer.Interval = _Reg.UpdateInterval
        _Timer.Start()
    End Sub

    Public Sub TestStopped() Implements IPage.TestStopped
        _Timer.Stop()
        _HW.ActiveDevice.Close(False)
    End Sub

    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _Timer.Tick
        ' Ticks while the device is not Opened do nothing, so the timer keeps running without
        ' reading values.
        If _HW.ActiveDevice.Status = Zeus_Hardware.DEVICE.DEVICE_STATUS.Opened Then RefreshPage()
    End Sub

    Public Sub RefreshPage() Implements IPage.RefreshPage
        For Each C As DC.Base In Made.Values
            ' A control disposed after creation stays in Made, so each pass skips it.
            If Not C.IsDisposed Then C.RefreshValue(_Page.DisplayErrorFlags, _HW.ActiveDevice.TimeTickCount)
        Next
    End Sub

    Public Sub ClearPage() Implements IPage.ClearPage
        For Each C As DC.Base In Made.Values
            If Not C.IsDisposed Then C.Clear()
        Next
    End Sub

    ''' <summary>The messages the page's sources read.</summary>
    Public Function GetRefreshMessages() As ArrayList Implements IPage.GetRefreshMessages
        ' Each message is added once, in first-seen order; sources with no data source are
        ' skipped. E.g. two items bound to the same message give one entry.
        Dim L As New ArrayList
        For Each I As HD.PageItem.Base In _Page.PageItems
            For Each B As HD.BoundSource In I.BoundSources
                If B.DataSource IsNot Nothing AndAlso Not L.Contains(B.DataSource.Message) Then L.Add(B.DataSource.Message)
            Next
        Next
        Return L
    End Function

#End Region

#Region " DESIGN "

    ''' <summary>A press on an unselected control selects it (Ctrl adds it) and hands the press to its
    ''' new frame, so the same drag moves the selection.</summary>
    Private Sub Control_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' A press on an already selected control returns here and leaves the selection as it is.
        If Selection.Contains(sender) Then Exit Sub
        ' The flag is True when Ctrl is not held.
        Selection.Add(sender, (ModifierKeys And Keys.Control) = 0)
        For Each S As Selector In Selection.Selectors
            ' Mono draws a frame's hole as the page's background, so each frame goes just under its
            ' control, which then shows inside it.
            If S.Control.Parent Is Me Then S.BringToFront() : Controls.SetChildIndex(S, Controls.GetChildIndex(S.Control))
            ' Only the frame of the pressed control receives the press.
            If S.Control Is sender Then S.Selector_MouseDown(sender, e)
        Next
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        ' The form sees a press only on empty page area, since child controls take their own
        ' presses, so this clears the selection on a background click.
        If _Mode = PAGEEDIT_MODE.DESIGN Then Selection.Clear()
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If _Mode <> PAGEEDIT_MODE.DESIGN Then Exit Sub
        ' Starting at the scroll offset Mod the grid keeps dots fixed to the content: with grid 10
        ' and AutoScrollPosition.X = -25, X starts at -5, then 5, 15 and so on. GridSize must be
        ' nonzero here.
        For X As Integer = AutoScrollPosition.X Mod _GridSize To ClientSize.Width Step _GridSize
            For Y As Integer = AutoScrollPosition.Y Mod _GridSize To ClientSize.Height Step _GridSize
                e.Graphics.FillRectangle(Brushes.DimGray, X, Y, 1, 1)
            Next
        Next
    End Sub

#End Region

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        ' With KeyPreview on, the form sees keys first, and this event is raised in both modes
        ' before the mode-specific keys.
        RaiseEvent PageKeyDown(Me, e)
        If _Mode = PAGEEDIT_MODE.DESIGN Then
            Select Case e.KeyCode
                Case Keys.Delete : Selection.DeleteSelection()
                ' The new state is the opposite of the focused control's, applied through
                ' Selection.
                Case Keys.L : If Selection.FocusedControl IsNot Nothing Then Selection.SetLocked(Not Selection.FocusedControl.Locked)
            End Select
        Else
            Select Case e.KeyCode
                ' The new format shows from the next refresh; nothing is redrawn now.
                Case Keys.D : DisplayFormat = DISPLAY_FORMAT.DEC
                Case Keys.H : DisplayFormat = DISPLAY_FORMAT.HEX
                Case Keys.B : DisplayFormat = DISPLAY_FORMAT.BIN
            End Select
        End If
        MyBase.OnKeyDown(e)
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        Dim Args As New System.ComponentModel.CancelEventArgs
        RaiseEvent BaseFormClosing(Me, Args)
        ' Only an uncancelled close stops the test or saves.
        e.Cancel = Args.Cancel
        If Not e.Cancel Then
            _Closing = True
            ' RUN closes the device; DESIGN saves the package, which holds the moved and resized
            ' items.
            If _Mode = PAGEEDIT_MODE.RUN Then TestStopped() Else _HW.Package.Save()
        End If
        MyBase.OnFormClosing(e)
    End Sub

#Region " IPage and IEditPage members "

    Public ReadOnly Property ID() As String Implements IPage.ID
        Get
            Return _ID
        End Get
    End Property

    Public ReadOnly Property PageClosing() As Boolean Implements IPage.PageClosing
        Get
            Return _Closing
        End Get
    End Property

    Public ReadOnly Property Loading() As Boolean Implements IPage.Loading
        Get
            Return _Loading
        End Get
    End Property

    ''' <summary>The controls take the new mode from PageEditModeChanged.</summary>
    Public Property EditMode() As PAGEEDIT_MODE Implements IPage.EditMode
        Get
            Return _Mode
        End Get
        Set(ByVal Value As PAGEEDIT_MODE)
            ' Only the stored mode changes and the event is raised; the handlers chosen in
            ' Initialise stay as they were, and the grid appears or goes with the next repaint.
            _Mode = Value
            RaiseEvent PageEditModeChanged(Me, Value)
        End Set
    End Property

    Public Property FullScreen() As Boolean Implements IPage.FullScreen
        Get
            Return _FullScreen
        End Get
        Set(ByVal Value As Boolean)
            _FullScreen = Value
            ' Full screen here is only maximising; the window keeps its border.
            WindowState = If(Value, FormWindowState.Maximized, FormWindowState.Normal)
            RaiseEvent FullScreenChanged(Me, Value)
        End Set
    End Property

    Public Property Docked() As Boolean Implements IPage.Docked
        Get
            Return _Docked
        End Get
        Set(ByVal Value As Boolean)
            _Docked = Value
            ' Stored and announced only; this class does not change its own layout for it.
            RaiseEvent DockedChanged(Me, Value)
        End Set
    End Property

    Public Property View() As VIEW_TYPE Implements IPage.View
        Get
            Return _View
        End Get
        Set(ByVal Value As VIEW_TYPE)
            _View = Value
            RaiseEvent ViewChanged(Me, Value)
        End Set
    End Property

    ''' <summary>Shown from the next refresh on.</summary>
    Public Property DisplayFormat() As DISPLAY_FORMAT Implements IPage.DisplayFormat
        Get
            Return _Format
        End Get
        Set(ByVal Value As DISPLAY_FORMAT)
            _Format = Value
        End Set
    End Property

    Public Property TableTextSize() As TEXT_SIZE Implements IPage.TableTextSize
        Get
            Return _TextSize
        End Get
        Set(ByVal Value As TEXT_SIZE)
            ' Stored only; nothing in this class reads it after Initialise.
            _TextSize = Value
        End Set
    End Property

    Public Sub ShowPage() Implements IPage.Show
        Show()
    End Sub

    Public Sub ClosePage() Implements IPage.Close
        Close()
    End Sub

    Public Property SnapToGrid() As Boolean Implements IEditPage.SnapToGrid
        Get
            Return _SnapToGrid
        End Get
        Set(ByVal Value As Boolean)
            ' Stored only; this class never reads it, so snapping is left to whatever reads the
            ' property.
            _SnapToGrid = Value
        End Set
    End Property

    Public Property GridSize() As Byte Implements IEditPage.GridSize
        Get
            Return _GridSize
        End Get
        Set(ByVal Value As Byte)
            _GridSize = Value
            ' Repaints so the design grid is redrawn at the new spacing.
            Invalidate()
        End Set
    End Property

    Public ReadOnly Property ScrollOrigin() As Point Implements IEditPage.AutoScrollPosition
        Get
            ' WinForms reports this as negative once the page is scrolled.
            Return AutoScrollPosition
        End Get
    End Property

    Public ReadOnly Property Canvas() As Control Implements IEditPage.Canvas
        Get
            ' The canvas and the form are the same object, so editors place frames directly on
            ' this window.
            Return Me
        End Get
    End Property

    Public ReadOnly Property EditForm() As Form Implements IEditPage.Form
        Get
            Return Me
        End Get
    End Property

#End Region

End Class

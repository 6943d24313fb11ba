' Hosts a plotting-library chart inside a page control and plots one trace per bound data source,
' each with its own Y axis, against a shared time X axis. The constructor builds the fixed parts,
' and OnInitialised wires bound-source add/remove events so channels and Y axes track the page
' item's bound sources by index. RefreshValue appends the latest received value of each source at
' its timestamp. One channel is active at a time: only its Y axis is shown, Y zoom and tracking
' apply to it, and it is mirrored to the page item's active bound source. Channels are linked to
' the legend and axes by name strings set in InitialisePlot and AddChannel.
Imports Zeus_Hardware.Display.FormsDisplay
Imports Zeus_Hardware.Display

Imports Iocomp.Classes
Imports Iocomp.Types
Imports Iocomp.Instrumentation

Imports System.ComponentModel

Namespace Display.Controls
Public Class Chart
    Inherits Base

    ''' <summary>
    ''' Chooses which axis ZoomAll and ZoomInView act on: X is the shared time axis, Y is the active
    ''' channel's own axis.
    ''' </summary>
    Public Enum AXIS As Byte
        X
        Y
    End Enum

    ''' <summary>
    ''' Child plot control that fills this control and owns every label, legend, axis and channel
    ''' below.
    ''' </summary>
    Private _Plot                           As New Plotting.Plot
    
    Private _PlotLabel                      As New PlotLabelBasic
    Private _PlotLegend                     As New PlotLegendBasic
    Private _PlotDataView                   As New PlotDataView
    Private _PlotXAxis                      As New PlotXAxis

    ''' <summary>
    ''' Channel whose Y axis is shown and targeted by Y tracking and zooming; Nothing until
    ''' AddChannel has added a channel.
    ''' </summary>
    Private _ActiveChannel                  As PlotChannelBase

#Region "Properties"
    <CategoryAttribute("General")> Public Overrides Property Caption() As String
        Get
            Return _PlotLabel.Text
        End Get
        Set(ByVal value As String)
            ' Writes only when the text differs from the current label text.
            If value <> _PlotLabel.Text Then _PlotLabel.Text = value
        End Set
    End Property

    Public Overrides Property TextAlign As System.Drawing.ContentAlignment
        Get
            ' Vertical Far maps to Top and Near to Bottom, so the setter's TopLeft (vertical Far,
            ' horizontal Near) reads back as TopLeft; any unmatched style returns Nothing, which
            ' is the enum's zero value.
            If _PlotLabel.TextLayout.AlignmentVertical.Style = StringAlignment.Far Then
                If _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Far Then
                    Return System.Drawing.ContentAlignment.TopRight
                ElseIf _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Center Then
                    Return System.Drawing.ContentAlignment.TopCenter
                ElseIf _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Near Then
                    Return System.Drawing.ContentAlignment.TopLeft
                Else
                    Return Nothing
                End If
            ElseIf _PlotLabel.TextLayout.AlignmentVertical.Style = StringAlignment.Center Then
                If _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Far Then
                    Return System.Drawing.ContentAlignment.MiddleRight
                ElseIf _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Center Then
                    Return System.Drawing.ContentAlignment.MiddleCenter
                ElseIf _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Near Then
                    Return System.Drawing.ContentAlignment.MiddleLeft
                Else
                    Return Nothing
                End If
            ElseIf _PlotLabel.TextLayout.AlignmentVertical.Style = StringAlignment.Near Then
                If _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Far Then
                    Return System.Drawing.ContentAlignment.BottomRight
                ElseIf _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Center Then
                    Return System.Drawing.ContentAlignment.BottomCenter
                ElseIf _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Near Then
                    Return System.Drawing.ContentAlignment.BottomLeft
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As System.Drawing.ContentAlignment)
            Select Case value
                Case System.Drawing.ContentAlignment.BottomCenter
                    _PlotLabel.TextLayout.AlignmentVertical.Style = StringAlignment.Near
                    _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Center
                Case System.Drawing.ContentAlignment.BottomLeft
                    _PlotLabel.TextLayout.AlignmentVertical.Style = StringAlignment.Near
                    _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Near
                Case System.Drawing.ContentAlignment.BottomRight
                    _PlotLabel.TextLayout.AlignmentVertical.Style = StringAlignment.Near
                    _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Far
                Case System.Drawing.ContentAlignment.MiddleCenter
                    _PlotLabel.TextLayout.AlignmentVertical.Style = StringAlignment.Center
                    _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Center
                Case System.Drawing.ContentAlignment.MiddleLeft
                    _PlotLabel.TextLayout.AlignmentVertical.Style = StringAlignment.Center
                    _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Near
                Case System.Drawing.ContentAlignment.MiddleRight
                    _PlotLabel.TextLayout.AlignmentVertical.Style = StringAlignment.Center
                    _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Far
                Case System.Drawing.ContentAlignment.TopCenter
                    _PlotLabel.TextLayout.AlignmentVertical.Style = StringAlignment.Far
                    _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Center
                Case System.Drawing.ContentAlignment.TopLeft
                    _PlotLabel.TextLayout.AlignmentVertical.Style = StringAlignment.Far
                    _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Near
                Case System.Drawing.ContentAlignment.TopRight
                    _PlotLabel.TextLayout.AlignmentVertical.Style = StringAlignment.Far
                    _PlotLabel.TextLayout.AlignmentHorizontal.Style = StringAlignment.Far
            End Select
        End Set
    End Property

    Public Property GridColour() As System.Drawing.Color
        Get
            ' Reads the X axis colour only; the setter writes the same colour to every Y axis
            ' existing at the time, so axes added later keep their own grid colour.
            Return _PlotXAxis.GridLines.Color
        End Get
        Set(ByVal value As System.Drawing.Color)
            Dim PlotYAxis As PlotYAxis

            _PlotXAxis.GridLines.Color = value
            For Each PlotYAxis In _Plot.YAxes
                PlotYAxis.GridLines.Color = value
            Next
        End Set
    End Property

    Public Property GridStyle As Zeus_Hardware.Display.PageItem.Chart.GRID_STYLE
        Get
            ' Decided from X grid visibility plus the first Y axis: X visible with Y hidden gives
            ' HORIZONTAL, X hidden with Y visible gives VERTICAL.
            If _PlotXAxis.GridLines.Visible Then
                If Not _Plot.YAxes.Item(0) Is Nothing Then
                    If _Plot.YAxes.Item(0).GridLines.Visible Then
                        Return Zeus_Hardware.Display.PageItem.Chart.GRID_STYLE.HORIZONTAL_AND_VERTICAL
                    Else
                        Return Zeus_Hardware.Display.PageItem.Chart.GRID_STYLE.HORIZONTAL
                    End If
                Else
                    Return Zeus_Hardware.Display.PageItem.Chart.GRID_STYLE.HORIZONTAL
                End If
            Else
                If Not _Plot.YAxes.Item(0) Is Nothing Then
                    If _Plot.YAxes.Item(0).GridLines.Visible Then
                        Return Zeus_Hardware.Display.PageItem.Chart.GRID_STYLE.VERTICAL
                    Else
                        Return Zeus_Hardware.Display.PageItem.Chart.GRID_STYLE.NONE
                    End If
                Else
                    Return Zeus_Hardware.Display.PageItem.Chart.GRID_STYLE.NONE
                End If
            End If
        End Get
        Set(ByVal value As Zeus_Hardware.Display.PageItem.Chart.GRID_STYLE)
            Dim PlotYAxis As PlotYAxis

            ' Each style writes the X grid flag and then the same Y flag to every Y axis present
            ' now; values outside the four cases change nothing.
            Select Case value
                Case Zeus_Hardware.Display.PageItem.Chart.GRID_STYLE.HORIZONTAL
                    _PlotXAxis.GridLines.Visible = False
                    For Each PlotYAxis In _Plot.YAxes
                        PlotYAxis.GridLines.Visible = True
                    Next

                Case Zeus_Hardware.Display.PageItem.Chart.GRID_STYLE.HORIZONTAL_AND_VERTICAL
                    _PlotXAxis.GridLines.Visible = True
                    For Each PlotYAxis In _Plot.YAxes
                        PlotYAxis.GridLines.Visible = True
                    Next

                Case Zeus_Hardware.Display.PageItem.Chart.GRID_STYLE.NONE
                    _PlotXAxis.GridLines.Visible = False
                    For Each PlotYAxis In _Plot.YAxes
                        PlotYAxis.GridLines.Visible = False
                    Next

                Case Zeus_Hardware.Display.PageItem.Chart.GRID_STYLE.VERTICAL
                    _PlotXAxis.GridLines.Visible = True
                    For Each PlotYAxis In _Plot.YAxes
                        PlotYAxis.GridLines.Visible = False
                    Next

            End Select
        End Set
    End Property

    Public Property AxisFont() As System.Drawing.Font
        Get
            Return _PlotXAxis.Title.Font
        End Get
        Set(ByVal value As System.Drawing.Font)
            ' One font is shared by axis titles, tick labels and the legend; AddChannel copies the
            ' X axis fonts onto each new Y axis so later axes match.
            Dim PlotYAxis                   As PlotYAxis

            _PlotXAxis.Title.Font = value
            _PlotXAxis.ScaleDisplay.TickMajor.Font = value
            _PlotLegend.Font = value
            For Each PlotYAxis In _Plot.YAxes
                PlotYAxis.Title.Font = value
                PlotYAxis.ScaleDisplay.TickMajor.Font = value
            Next
        End Set
    End Property

    Public Property XAxisSpan() As Integer
        Get
            Return _PlotXAxis.ScaleRange.Span
        End Get
        Set(ByVal value As Integer)
            _PlotXAxis.ScaleRange.Span = value
        End Set
    End Property

    Public Property XAxisReverse() As Boolean
        Get
            Return _PlotXAxis.ScaleRange.Reverse
        End Get
        Set(ByVal value As Boolean)
            _PlotXAxis.ScaleRange.Reverse = value
        End Set
    End Property

    ''' <summary>
    ''' Only ROTATE_90 reads as True; any other rotation value reads as False.
    ''' </summary>
    Public Property Rotate() As Boolean
        Get
            Return (_Plot.Rotation = RotationQuad.ROTATE_90)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                _Plot.Rotation = RotationQuad.ROTATE_90
            Else
                _Plot.Rotation = RotationQuad.NONE
            End If
        End Set
    End Property

    Public Property LegendVisible() As Boolean
        Get
            Return _PlotLegend.Visible
        End Get
        Set(ByVal value As Boolean)
            _PlotLegend.Visible = value
        End Set
    End Property

    Public Property MarkersVisible() As Boolean
        Get
            ' Reports the first trace channel's marker state, assuming all traces match because
            ' the setter writes them together; False when there are no trace channels.
            Dim Channel                     As PlotChannelBase

            For Each Channel In _Plot.Channels
                If TypeOf Channel Is PlotChannelTrace Then Return CType(Channel, PlotChannelTrace).Markers.Visible
            Next
            Return False
        End Get
        Set(ByVal value As Boolean)
            Dim Channel                     As PlotChannelBase

            For Each Channel In _Plot.Channels
                If TypeOf Channel Is PlotChannelTrace Then CType(Channel, PlotChannelTrace).Markers.Visible = value
            Next
        End Set
    End Property

    Public Property TrackXAxis() As Boolean
        Get
            Return _PlotXAxis.Tracking.Enabled
        End Get
        Set(ByVal value As Boolean)
            _PlotXAxis.Tracking.Enabled = value
        End Set
    End Property

    Public Property TrackYAxis() As Boolean
        Get
            ' With no active channel there is no Y axis to query, so the getter reports False and
            ' the setter does nothing.
            If _ActiveChannel Is Nothing Then Return False
            Return _ActiveChannel.YAxis.Tracking.Enabled
        End Get
        Set(ByVal value As Boolean)
            If Not _ActiveChannel Is Nothing Then _ActiveChannel.YAxis.Tracking.Enabled = value
        End Set
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' The plot is added and docked before InitialisePlot attaches its handlers and parts; channels
    ''' are only added later, in OnInitialised.
    ''' </summary>
    Public Sub New()
        With Me
            .SetStyle(ControlStyles.ContainerControl, False)
            .SetStyle(ControlStyles.Selectable, True)

            .BackColor = Color.Transparent
            .BorderWidth = 0
            .Text = "Chart"
            ' Leading-underscore members come from Base and set how the page may resize and focus
            ' this control.
            ._ResizeAllowed = RESIZE_TYPE.BOTH
            ._AcceptsRuntimeFocus = True
        End With

        Me.Controls.Add(_Plot)

        _Plot.Dock = DockStyle.Fill

        Me.InitialisePlot()
    End Sub

    Public Overrides Sub Clear()
        Dim Channel                     As PlotChannelBase

        ' Empties each channel's data while keeping its axes and settings.
        For Each Channel In _Plot.Channels
            Channel.Clear()
        Next
    End Sub

    Public Overrides Sub RefreshValue(ByVal DisplayErrorFlag As Boolean, Optional ByVal TimeTicks As System.Int64 = 0)
        ' Any error in a channel's lookup or add moves on to the next statement instead of
        ' stopping the refresh.
        On Error Resume Next

        Dim BoundSource                             As BoundSource

        ' Design mode never plots live data.
        If _Page.EditMode = PAGEEDIT_MODE.DESIGN Then Exit Sub
        ' Batches all channel additions into one redraw, ended by EndUpdate.
        _Plot.BeginUpdate()

        Dim TimeStamp                               As Int64
        Dim Value                                   As Double
        Dim Channel                                 As PlotChannelBase
        For Each Channel In _Plot.Channels
            ' Channel position is used as the bound-source index, relying on channels being kept
            ' in the same order as bound sources.
            BoundSource = _PageItem.BoundSources.BoundSource(_Plot.Channels.IndexOf(Channel))
            TimeStamp = BoundSource.DataSource.Message.ReceivedAt
            Value = BoundSource.DataSource.Value(BoundSource.DataSourceFormat)
            ' A real point is added only for a positive timestamp newer than the channel's last X,
            ' so a repeated message is not plotted twice; And evaluates both sides, and OrElse
            ' stops Item from being read on an empty channel. Example: last X 1000 and a new
            ' message at 1250 adds (1250, value).
            If TimeStamp > 0 And (Channel.DataCollection.Count = 0 OrElse TimeStamp > Channel.DataCollection.Item(Channel.DataCollection.Count - 1).X) Then
                Channel.AddXY(TimeStamp, Value)
            ElseIf TimeTicks > Channel.DataCollection.Item(Channel.DataCollection.Count - 1).X Then
                Channel.AddEmpty(TimeTicks)
            End If
        Next

        _Plot.EndUpdate()
    End Sub
    Public Sub ZoomAll(ByVal SelectedAxis As AXIS)
        ' Y zooming needs an active channel; with none, a Y request does nothing.
        If SelectedAxis = AXIS.X Then _PlotXAxis.Tracking.ZoomToFitAll() Else If Not _ActiveChannel Is Nothing Then _ActiveChannel.YAxis.Tracking.ZoomToFitAll()
    End Sub
    Public Sub ZoomInView(ByVal SelectedAxis As AXIS)
        ' Same selection as ZoomAll, but fits the data in view rather than all data.
        If SelectedAxis = AXIS.X Then _PlotXAxis.Tracking.ZoomToFitInView() Else If Not _ActiveChannel Is Nothing Then _ActiveChannel.YAxis.Tracking.ZoomToFitInView()
    End Sub

    Private Sub InitialisePlot()
        ' Key presses select channels, channel focus makes them active, and a double-click is
        ' passed on as this control's own double-click.
        AddHandler _Plot.KeyPress, AddressOf Plot_KeyPress
        AddHandler _Plot.GotFocus, AddressOf Plot_GotFocus
        AddHandler _Plot.DoubleClick, AddressOf Plot_DoubleClick

        _Plot.Border.Style = BorderStyleControl.NONE


        _PlotLabel.CanFocus = False
        _PlotLabel.ContextMenuEnabled = False
        _PlotLabel.UserCanEdit = False
        ' The label and legend take the control's fore colour now, and OnForeColorChanged keeps
        ' them in step.
        _PlotLabel.ForeColor = Me.ForeColor

        _Plot.Labels.Add(_PlotLabel)

        _PlotLegend.CanFocus = False
        _PlotLegend.ContextMenuEnabled = False
        _PlotLegend.UserCanEdit = False
        _PlotLegend.ForeColor = Me.ForeColor
        ' This name must equal the LegendName each channel sets in AddChannel, which is how traces
        ' join the legend.
        _PlotLegend.Name = "Legend"


        _Plot.Legends.Add(_PlotLegend)

        _PlotDataView.ContextMenuEnabled = False
        _PlotDataView.UserCanEdit = False
        _PlotDataView.FillInside.Visible = False


        _Plot.DataViews.Add(_PlotDataView)

        _PlotXAxis.ContextMenuEnabled = False
        _PlotXAxis.UserCanEdit = False
        _PlotXAxis.Color() = Me.ForeColor
        ' Channels bind to this axis through XAxisName, so the Name string is the link; precision
        ' 0 shows whole tick values.
        _PlotXAxis.Name = "Time (ms)"
        _PlotXAxis.Title.Text = "Time (ms)"
        _PlotXAxis.Title.Visible = True
        _PlotXAxis.ScaleDisplay.TextFormatting.Style = TextFormatDoubleStyle.FREE
        _PlotXAxis.ScaleDisplay.TextFormatting.Precision = 0
        _PlotXAxis.Tracking.Style = PlotTrackingStyle.STANDARD_MOUSE_AND_PAN
        _Plot.XAxes.Add(_PlotXAxis)
    End Sub

    ''' <summary>
    ''' Raised by the page item's bound-source collection after an add; wired in OnInitialised.
    ''' </summary>
    Private Sub BoundSourceAfterAdd(ByRef BoundSource As Zeus_Hardware.Display.BoundSource)
        Me.AddChannel(BoundSource)
    End Sub

    ''' <summary>
    ''' Runs before removal, so the bound source is still in the collection and its index still
    ''' lines up with its channel; Cancel is left unchanged.
    ''' </summary>
    Private Sub BoundSourceBeforeRemove(ByRef BoundSource As Zeus_Hardware.Display.BoundSource, ByRef Cancel As Boolean)
        Me.RemoveChannel(BoundSource)
    End Sub

    Private Sub AddChannel(ByRef BoundSource As Zeus_Hardware.Display.BoundSource)
        Dim Channel                     As New PlotChannelTrace
        Dim ValueMax As Double
        Dim UnitsMax As String
        Dim ValueMin As Double
        Dim UnitsMin As String
        Dim PlotYAxis As New PlotYAxis
        Dim BoundSourceKey As String
        ' Index text followed by the data source text, so two bound sources of the same data
        ' source still get distinct axis and channel names, e.g. index 2 gives "2" plus the source
        ' text.
        BoundSourceKey = _PageItem.BoundSources.IndexOf(BoundSource).ToString & BoundSource.DataSource?.ToString

        ' A bound source without a data source gets no channel or axis.
        If Not BoundSource.DataSource Is Nothing Then
            BoundSource.DataSource.GetRange(ValueMin, UnitsMin, ValueMax, UnitsMax, 0)

            PlotYAxis.ContextMenuEnabled = False
            PlotYAxis.UserCanEdit = False
            PlotYAxis.Color() = Me.ForeColor
            PlotYAxis.Title.Font = _PlotXAxis.Title.Font
            PlotYAxis.ScaleDisplay.TickMajor.Font = _PlotXAxis.ScaleDisplay.TickMajor.Font
            ' The source's range gives the axis start and its lower and upper limits, with both
            ' limits turned on.
            PlotYAxis.Min() = ValueMin
            PlotYAxis.ScaleRange.LimitMinLowerValue = ValueMin
            PlotYAxis.ScaleRange.LimitMinLowerEnabled = True
            PlotYAxis.ScaleRange.LimitMaxUpperValue = ValueMax
            PlotYAxis.ScaleRange.LimitMaxUpperEnabled = True
            PlotYAxis.ScaleDisplay.TextFormatting.Style = TextFormatDoubleStyle.FREE
            ' Tick precision follows the data item's precision, or 0 when the source has no data
            ' item.
            PlotYAxis.ScaleDisplay.TextFormatting.Precision = If(Not BoundSource.DataSource.DataItem Is Nothing, BoundSource.DataSource.DataItem.Precision, 0)
            PlotYAxis.Title.Text = BoundSource.DataSource.ToString
            PlotYAxis.Title.Visible = True
            PlotYAxis.Name = BoundSourceKey
            PlotYAxis.Tracking.Style = PlotTrackingStyle.STANDARD_MOUSE_AND_TAB_AND_PAN
            _Plot.YAxes.Add(PlotYAxis)

            Channel.Visible = True
            Channel.ContextMenuEnabled = False
            Channel.UserCanEdit = False
            Channel.Name = BoundSourceKey
            Channel.Capacity = 1024
            Channel.TitleText = BoundSource.DataSource.ToString
            Channel.LegendName = "Legend"
            ' The channel finds its axes by name, so these must match the Y axis Name set above
            ' and the X axis Name from InitialisePlot.
            Channel.YAxisName = PlotYAxis.Name
            Channel.XAxisName = _PlotXAxis.Name
            ' Checked before Add, so the sixth, seventh and eighth channels get these fixed
            ' colours and the others keep the library's assigned colour; e.g. with five channels
            ' present the new one is Chocolate.
            If _Plot.Channels.Count = 5 Then Channel.Color = System.Drawing.Color.Chocolate
            If _Plot.Channels.Count = 6 Then Channel.Color = System.Drawing.Color.Magenta
            If _Plot.Channels.Count = 7 Then Channel.Color = System.Drawing.Color.Orange
            _Plot.Channels.Add(Channel)

            AddHandler Channel.GotFocus, AddressOf Channel_GotFocus
            ' Colouring the Y title with the trace colour shows which trace the single visible
            ' axis belongs to; OnForeColorChanged leaves titles alone so this colour stays.
            PlotYAxis.Title.ForeColor = Channel.Color

            'Make this one to be active.
            Me.SetActiveChannel(Channel)
        End If
    End Sub

    Private Sub RemoveChannel(ByRef BoundSource As Zeus_Hardware.Display.BoundSource)
        Dim I                       As Integer

        ' Channels and Y axes are removed at the bound source's index, relying on all three lists
        ' sharing positions.
        I = _PageItem.BoundSources.IndexOf(BoundSource)
        If _ActiveChannel Is _Plot.Channels.Item(I) Then
            ' A new active channel is chosen before removal: removing index 0 activates index 1 if
            ' it exists, otherwise index I-1 does, e.g. removing active channel 2 activates
            ' channel 1.
            If I = 0 Then
                If _Plot.Channels.Count > 1 Then Me.SetActiveChannel(_Plot.Channels.Item(1))
            Else
                Me.SetActiveChannel(_Plot.Channels.Item(I - 1))
            End If
        End If
        ' The axis and channel are removed together so their positions keep matching the bound
        ' sources.
        _Plot.YAxes.RemoveAt(I)
        _Plot.Channels.RemoveAt(I)
    End Sub

    Private Sub SetActiveChannel(ByRef Channel As PlotChannelBase)
        _Plot.BeginUpdate()
        Dim OldChannel As PlotChannelBase
        ' Every Y axis is hidden and then only the chosen channel's axis is shown, inside one
        ' update so the plot redraws once.
        For Each OldChannel In _Plot.Channels
            OldChannel.YAxis.Visible = False
        Next
        Channel.YAxis.Visible = True
        _Plot.EndUpdate()

        _ActiveChannel = Channel

        ' Mirrors the choice to the page item through the channel's index, then notifies via
        ' OnActiveBoundSourceChanged.
        Me._PageItem.BoundSources.SetActiveBoundSource(Me._PageItem.BoundSources.BoundSource(_Plot.Channels.IndexOf(Channel)))
        Me.OnActiveBoundSourceChanged()
    End Sub

    Private Sub Plot_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Keys 1 to 8 focus the channel at index 0 to 7 when it exists; the channel's GotFocus
        ' handler then makes it active.
        Select Case e.KeyChar
            Case "1"c
                If _Plot.Channels.Count > 0 Then _Plot.Channels(0).Focus()

            Case "2"c
                If _Plot.Channels.Count > 1 Then _Plot.Channels.Item(1).Focus()

            Case "3"c
                If _Plot.Channels.Count > 2 Then _Plot.Channels.Item(2).Focus()

            Case "4"c
                If _Plot.Channels.Count > 3 Then _Plot.Channels.Item(3).Focus()

            Case "5"c
                If _Plot.Channels.Count > 4 Then _Plot.Channels.Item(4).Focus()

            Case "6"c
                If _Plot.Channels.Count > 5 Then _Plot.Channels.Item(5).Focus()

            Case "7"c
                If _Plot.Channels.Count > 6 Then _Plot.Channels.Item(6).Focus()

            Case "8"c
                If _Plot.Channels.Count > 7 Then _Plot.Channels.Item(7).Focus()

        End Select
    End Sub

    Private Sub Channel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender is the channel that received focus, whether from a click or from
        ' Plot_KeyPress.
        Me.SetActiveChannel(sender)
    End Sub

    Private Sub Plot_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Focus is given to this control first and then back to the plot, so the plot holds
        ' keyboard focus last and keeps receiving key presses.
        Me.Focus()
        sender.Focus()
    End Sub
    Private Sub Plot_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.OnDoubleClick(e)
    End Sub
#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Design mode disables the plot, drops focus from its items and focuses this control; any
    ''' other mode turns the plot back on.
    ''' </summary>
    Protected Sub PageEditModeChanged(ByRef Page As IPage, ByVal EditMode As PAGEEDIT_MODE)
        If EditMode = PAGEEDIT_MODE.DESIGN Then
            _Plot.Enabled = False
            _Plot.ClearSubFocus()
            Me.Focus()
        Else
            _Plot.Enabled = True
        End If
    End Sub
#End Region

#Region "Overrides"
    Protected Overrides Sub OnInvalidate()
        ' Invalidation requests are passed to this control's own Invalidate.
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnInitialised()
        Dim BoundSource                 As Zeus_Hardware.Display.BoundSource

        ' Handlers are attached before the existing bound sources are turned into channels; later
        ' adds and removals arrive through these events.
        AddHandler _PageItem.BoundSources.BoundSourceAfterAdd, AddressOf Me.BoundSourceAfterAdd
        AddHandler _PageItem.BoundSources.BoundSourceBeforeRemove, AddressOf Me.BoundSourceBeforeRemove
        For Each BoundSource In _PageItem.BoundSources
            Me.AddChannel(BoundSource)
        Next

        ' Plot enabling follows the page's current mode now, and PageEditModeChanged updates it on
        ' later changes.
        AddHandler _Page.PageEditModeChanged, AddressOf PageEditModeChanged
        If _Page.EditMode = PAGEEDIT_MODE.DESIGN Then
            _Plot.Enabled = False
        Else
            _Plot.Enabled = True
        End If
        If Not _PageItem Is Nothing Then
            ' Settings are applied after the channels exist because the grid, font and marker
            ' setters only reach Y axes and channels already present.
            With CType(_PageItem, Zeus_Hardware.Display.PageItem.Chart)
                Me.TextAlign = _PageItem.TextAlign
                Me.GridColour = .GridColour
                Me.GridStyle = .GridStyle
                Me.AxisFont = .AxisFont
                Me.XAxisSpan = .XAxisSpan
                Me.XAxisReverse = .XAxisReverse
                Me.Rotate = .Rotate
                Me.LegendVisible = .LegendVisible
                Me.MarkersVisible = .MarkersVisible
            End With
        End If
    End Sub

    ''' <summary>
    ''' Resizing needs no handling because the plot is docked to fill the control.
    ''' </summary>
    Protected Overrides Sub Resized()

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        With e.Graphics
            ' Only the base drawing is done here; the docked plot draws itself.
            MyBase.PaintBase(e.Graphics)
        End With
    End Sub

    Protected Overrides Sub OnBackColorChanged(ByVal e As System.EventArgs)
        ' The plot's background follows this control's, which the constructor set to transparent.
        _Plot.BackColor = Me.BackColor
    End Sub

    Protected Overrides Sub OnForeColorChanged(ByVal e As System.EventArgs)
        ' Label, legend, X axis and Y tick colours follow the fore colour, but Y titles keep their
        ' channel colours from AddChannel.
        Dim PlotAxisY As PlotYAxis
        _PlotLabel.ForeColor = Me.ForeColor
        _PlotLegend.ForeColor = Me.ForeColor
        _PlotXAxis.Color = Me.ForeColor
        For Each PlotAxisY In _Plot.YAxes
            PlotAxisY.ScaleDisplay.TickMajor.Color = Me.ForeColor
            PlotAxisY.ScaleDisplay.TickMajor.ForeColor = Me.ForeColor
            PlotAxisY.ScaleDisplay.TickMinor.Color = Me.ForeColor
        Next
    End Sub
#End Region
End Class
End Namespace

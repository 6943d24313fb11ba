' Stand-in for the commercial Iocomp instrumentation Plot, with only the members that the
' project's Display/Controls/Chart.vb calls. It is not the vendor's control: it keeps channels of
' (X, Y) points and draws them itself with GDI+ - labels, legend, the visible X and Y axes with
' their grid lines, and one line per visible channel, broken at empty points. Channels find their
' axes and legend by name. ROTATE_90 turns the whole drawing a quarter turn clockwise.

Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D
Imports Iocomp.Classes
Imports Iocomp.Types

Namespace Types
    Public Enum RotationQuad
        NONE
        ROTATE_90
    End Enum

    Public Enum BorderStyleControl
        NONE
        SUNKEN
    End Enum

    ''' <summary>FREE shows up to Precision decimals and drops trailing zeros.</summary>
    Public Enum TextFormatDoubleStyle
        FREE
    End Enum

    Public Enum PlotTrackingStyle
        STANDARD_MOUSE_AND_PAN
        STANDARD_MOUSE_AND_TAB_AND_PAN
    End Enum
End Namespace

Namespace Classes
    ''' <summary>A part the plot holds in one of its collections; channels find parts by Name.</summary>
    Public MustInherit Class PlotObject
        Public Name As String = ""
        Public Visible As Boolean = True
        Public CanFocus As Boolean = True
        Public ContextMenuEnabled As Boolean = True
        Public UserCanEdit As Boolean = True
        Friend Owner As Instrumentation.Plotting.Plot

        Friend Overridable Sub OnAdding()
        End Sub
    End Class

    Public Class PlotObjectCollection(Of T As PlotObject)
        Inherits Collection(Of T)

        Private ReadOnly _Owner As Instrumentation.Plotting.Plot

        Friend Sub New(ByVal Owner As Instrumentation.Plotting.Plot)
            _Owner = Owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal Index As Integer, ByVal Item As T)
            Item.Owner = _Owner
            Item.OnAdding()
            MyBase.InsertItem(Index, Item)
            _Owner.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal Index As Integer)
            Me(Index).Owner = Nothing
            MyBase.RemoveItem(Index)
            _Owner.Changed()
        End Sub
    End Class

    Public Class PlotBorder
        Public Style As BorderStyleControl = BorderStyleControl.SUNKEN
    End Class

    Public Class PlotAlignment
        Public Style As StringAlignment
    End Class

    ''' <summary>Vertical Far puts the label at the top, Near at the bottom, Center over the data view.</summary>
    Public Class PlotTextLayout
        Public ReadOnly AlignmentHorizontal As New PlotAlignment With {.Style = StringAlignment.Center}
        Public ReadOnly AlignmentVertical As New PlotAlignment With {.Style = StringAlignment.Far}
    End Class

    Public Class PlotLabelBasic
        Inherits PlotObject

        Public Text As String = ""
        Public ForeColor As Color = Color.Empty
        Public ReadOnly TextLayout As New PlotTextLayout
    End Class

    ''' <summary>Lists the visible channels whose LegendName is this legend's Name.</summary>
    Public Class PlotLegendBasic
        Inherits PlotObject

        Public Font As Font = Control.DefaultFont
        Public ForeColor As Color = Color.Empty
    End Class

    Public Class PlotFill
        Public Visible As Boolean = True
    End Class

    Public Class PlotDataView
        Inherits PlotObject

        Public ReadOnly FillInside As New PlotFill
    End Class

    Public Class PlotGridLines
        Public Visible As Boolean = True
        Public Color As Color = Color.Silver
    End Class

    Public Class PlotAxisTitle
        Public Text As String = ""
        Public Visible As Boolean = True
        Public Font As Font = Control.DefaultFont
        Public ForeColor As Color = Color.Empty
    End Class

    Public Class PlotTick
        Public Font As Font = Control.DefaultFont
        Public Color As Color = Color.Empty
        Public ForeColor As Color = Color.Empty
    End Class

    Public Class PlotTextFormatting
        Public Style As TextFormatDoubleStyle = TextFormatDoubleStyle.FREE
        Public Precision As Integer = 2

        Friend Function Format(ByVal Value As Double) As String
            Return Value.ToString(If(Precision > 0, "0." & New String("#"c, Precision), "0"))
        End Function
    End Class

    Public Class PlotScaleDisplay
        Public ReadOnly TickMajor As New PlotTick
        Public ReadOnly TickMinor As New PlotTick
        Public ReadOnly TextFormatting As New PlotTextFormatting
    End Class

    ''' <summary>The axis shows Span from its Min; the enabled limits bound zooming and panning.</summary>
    Public Class PlotScaleRange
        Public Span As Double = 100
        Public Reverse As Boolean
        Public LimitMinLowerValue As Double
        Public LimitMinLowerEnabled As Boolean
        Public LimitMaxUpperValue As Double
        Public LimitMaxUpperEnabled As Boolean
    End Class

    ''' <summary>While Enabled, the axis follows the data each time the plot draws: an X axis
    ''' scrolls to the newest point, a Y axis widens to take in all its points.</summary>
    Public Class PlotTracking
        Public Enabled As Boolean = True
        Public Style As PlotTrackingStyle = PlotTrackingStyle.STANDARD_MOUSE_AND_PAN
        Private ReadOnly _Axis As PlotAxis

        Friend Sub New(ByVal Axis As PlotAxis)
            _Axis = Axis
        End Sub

        Public Sub ZoomToFitAll()
            _Axis.Fit(False)
        End Sub

        ''' <summary>Fits the points that the channel's other axis shows now.</summary>
        Public Sub ZoomToFitInView()
            _Axis.Fit(True)
        End Sub
    End Class

    Public MustInherit Class PlotAxis
        Inherits PlotObject

        Public Property Color As Color = Color.Black
        Public Property Min As Double
        Public ReadOnly GridLines As New PlotGridLines
        Public ReadOnly Title As New PlotAxisTitle
        Public ReadOnly ScaleDisplay As New PlotScaleDisplay
        Public ReadOnly ScaleRange As New PlotScaleRange
        Public ReadOnly Tracking As PlotTracking

        Public Sub New()
            Tracking = New PlotTracking(Me)
        End Sub

        ' This axis's values of the points of the channels on it; InView keeps those the other
        ' axis shows, WithEmpty takes empty points too.
        Private Function Values(ByVal InView As Boolean, ByVal WithEmpty As Boolean) As List(Of Double)
            Dim Result As New List(Of Double)
            Dim IsX As Boolean = TypeOf Me Is PlotXAxis
            If Owner Is Nothing Then Return Result
            For Each Channel As PlotChannelBase In Owner.Channels
                Dim Mine As PlotAxis = Channel.YAxis, Other As PlotAxis = Channel.XAxis
                If IsX Then Mine = Channel.XAxis : Other = Channel.YAxis
                If Mine Is Me Then
                    For Each P As PlotDataPoint In Channel.DataCollection
                        If (WithEmpty OrElse Not P.Empty) AndAlso (Not InView OrElse P.Empty OrElse Other Is Nothing OrElse Other.Shows(If(IsX, P.Y, P.X))) Then
                            Result.Add(If(IsX, P.X, P.Y))
                        End If
                    Next
                End If
            Next
            Return Result
        End Function

        Friend Function Shows(ByVal Value As Double) As Boolean
            Return Value >= Min AndAlso Value <= Min + ScaleRange.Span
        End Function

        ' Shows Low to High, kept within the enabled limits; a single value keeps the span.
        Private Sub SetRange(ByVal Low As Double, ByVal High As Double)
            If High <= Low Then Low -= ScaleRange.Span / 2 : High = Low + ScaleRange.Span
            If ScaleRange.LimitMinLowerEnabled Then Low = Math.Max(Low, ScaleRange.LimitMinLowerValue)
            If ScaleRange.LimitMaxUpperEnabled Then High = Math.Min(High, ScaleRange.LimitMaxUpperValue)
            If High > Low Then Min = Low : ScaleRange.Span = High - Low
        End Sub

        Friend Sub Fit(ByVal InView As Boolean)
            Dim V As List(Of Double) = Values(InView, False)
            If V.Count > 0 Then SetRange(V.Min, V.Max)
            If Owner IsNot Nothing Then Owner.Changed()
        End Sub

        ' Moves the shown range by Delta, not past the enabled limits.
        Friend Sub Pan(ByVal Delta As Double)
            If ScaleRange.LimitMaxUpperEnabled Then Delta = Math.Min(Delta, ScaleRange.LimitMaxUpperValue - Min - ScaleRange.Span)
            If ScaleRange.LimitMinLowerEnabled Then Delta = Math.Max(Delta, ScaleRange.LimitMinLowerValue - Min)
            Min += Delta
        End Sub

        ' Run before each drawing: the limits always hold, and tracking follows the data.
        Friend Sub Track()
            Dim V As List(Of Double) = If(Tracking.Enabled, Values(False, TypeOf Me Is PlotXAxis), New List(Of Double))
            If TypeOf Me Is PlotXAxis Then
                If V.Count > 0 AndAlso V.Max > Min + ScaleRange.Span Then Pan(V.Max - Min - ScaleRange.Span)
            Else
                Dim Low As Double = Min, High As Double = Min + ScaleRange.Span
                If V.Count > 0 Then Low = Math.Min(Low, V.Min) : High = Math.Max(High, V.Max)
                SetRange(Low, High)
            End If
        End Sub

        ' Pixels from the axis start to Value, along an axis Length pixels long.
        Friend Function Place(ByVal Value As Double, ByVal Length As Single) As Single
            Dim F As Double = (Value - Min) / ScaleRange.Span
            If ScaleRange.Reverse Then F = 1 - F
            Return CSng(F * Length)
        End Function

        ' Major ticks at 1, 2 or 5 times a power of ten, about Gap pixels apart; minor ones at a fifth.
        Friend Function Ticks(ByVal Length As Single, ByVal Gap As Single, ByVal Minor As Boolean) As List(Of Double)
            Dim Result As New List(Of Double)
            If Not ScaleRange.Span > 0 OrElse Double.IsInfinity(ScaleRange.Span) Then Return Result
            Dim Raw As Double = ScaleRange.Span / Math.Max(1, Length / Gap)
            Dim Power As Double = 10 ^ Math.Floor(Math.Log10(Raw))
            Dim [Step] As Double = 10 * Power
            For Each M As Double In {5, 2, 1}
                If Raw <= M * Power Then [Step] = M * Power
            Next
            If Minor Then [Step] /= 5
            For I As Long = CLng(Math.Ceiling(Min / [Step])) To CLng(Math.Floor((Min + ScaleRange.Span) / [Step] + 0.001))
                Result.Add(I * [Step])
            Next
            Return Result
        End Function
    End Class

    Public Class PlotXAxis
        Inherits PlotAxis
    End Class

    Public Class PlotYAxis
        Inherits PlotAxis
    End Class

    Public Class PlotDataPoint
        Public X As Double
        Public Y As Double
        Public Empty As Boolean
    End Class

    Public MustInherit Class PlotChannelBase
        Inherits PlotObject

        Private Shared ReadOnly Palette As Color() = {Color.Red, Color.Blue, Color.Green, Color.DarkCyan, Color.Purple}

        ''' <summary>Left empty, the plot gives the next colour of its palette when the channel is added.</summary>
        Public Color As Color = Color.Empty
        Public TitleText As String = ""
        Public LegendName As String = ""
        Public XAxisName As String = ""
        Public YAxisName As String = ""
        ''' <summary>The most points kept; the oldest go first.</summary>
        Public Capacity As Integer = 10000
        Public ReadOnly DataCollection As New List(Of PlotDataPoint)

        Public Event GotFocus As EventHandler

        Public ReadOnly Property XAxis As PlotXAxis
            Get
                Return If(Owner Is Nothing, Nothing, Find(Owner.XAxes, XAxisName))
            End Get
        End Property

        Public ReadOnly Property YAxis As PlotYAxis
            Get
                Return If(Owner Is Nothing, Nothing, Find(Owner.YAxes, YAxisName))
            End Get
        End Property

        ' The axis of that name, else the first one.
        Private Shared Function Find(Of T As PlotObject)(ByVal Axes As Collection(Of T), ByVal Name As String) As T
            For Each Axis As T In Axes
                If Axis.Name = Name Then Return Axis
            Next
            Return Axes.FirstOrDefault()
        End Function

        Friend Overrides Sub OnAdding()
            If Color.IsEmpty Then Color = Palette(Owner.Channels.Count Mod Palette.Length)
        End Sub

        Public Sub AddXY(ByVal X As Double, ByVal Y As Double)
            Add(New PlotDataPoint With {.X = X, .Y = Y})
        End Sub

        ''' <summary>Adds a gap at X: the line breaks there.</summary>
        Public Sub AddEmpty(ByVal X As Double)
            Add(New PlotDataPoint With {.X = X, .Empty = True})
        End Sub

        Private Sub Add(ByVal Point As PlotDataPoint)
            DataCollection.Add(Point)
            If DataCollection.Count > Capacity Then DataCollection.RemoveRange(0, DataCollection.Count - Capacity)
            If Owner IsNot Nothing Then Owner.Changed()
        End Sub

        Public Sub Clear()
            DataCollection.Clear()
            If Owner IsNot Nothing Then Owner.Changed()
        End Sub

        ''' <summary>Makes this the plot's focused channel, drawn thicker, and raises GotFocus.</summary>
        Public Sub Focus()
            If Owner IsNot Nothing Then Owner.FocusedChannel = Me : Owner.Changed()
            RaiseEvent GotFocus(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class PlotMarkers
        Public Visible As Boolean
    End Class

    Public Class PlotChannelTrace
        Inherits PlotChannelBase

        Public ReadOnly Markers As New PlotMarkers
    End Class
End Namespace

Namespace Instrumentation.Plotting
    Public Class Plot
        Inherits Control

        Public ReadOnly Border As New PlotBorder
        Public ReadOnly Labels As PlotObjectCollection(Of PlotLabelBasic)
        Public ReadOnly Legends As PlotObjectCollection(Of PlotLegendBasic)
        Public ReadOnly DataViews As PlotObjectCollection(Of PlotDataView)
        Public ReadOnly XAxes As PlotObjectCollection(Of PlotXAxis)
        Public ReadOnly YAxes As PlotObjectCollection(Of PlotYAxis)
        Public ReadOnly Channels As PlotObjectCollection(Of PlotChannelBase)

        Friend FocusedChannel As PlotChannelBase
        Private _Rotation As RotationQuad = RotationQuad.NONE
        Private _Updating As Integer

        Public Sub New()
            Labels = New PlotObjectCollection(Of PlotLabelBasic)(Me)
            Legends = New PlotObjectCollection(Of PlotLegendBasic)(Me)
            DataViews = New PlotObjectCollection(Of PlotDataView)(Me)
            XAxes = New PlotObjectCollection(Of PlotXAxis)(Me)
            YAxes = New PlotObjectCollection(Of PlotYAxis)(Me)
            Channels = New PlotObjectCollection(Of PlotChannelBase)(Me)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public Property Rotation As RotationQuad
            Get
                Return _Rotation
            End Get
            Set(ByVal Value As RotationQuad)
                _Rotation = Value
                Changed()
            End Set
        End Property

        ''' <summary>Holds back redrawing until the matching EndUpdate.</summary>
        Public Sub BeginUpdate()
            _Updating += 1
        End Sub

        Public Sub EndUpdate()
            _Updating = Math.Max(0, _Updating - 1)
            Changed()
        End Sub

        Friend Sub Changed()
            If _Updating = 0 Then Invalidate()
        End Sub

        ''' <summary>Leaves no channel focused.</summary>
        Public Sub ClearSubFocus()
            FocusedChannel = Nothing
            Changed()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim G As Graphics = e.Graphics
            Dim W As Single = Width, H As Single = Height

            For Each Axis As PlotAxis In XAxes.Cast(Of PlotAxis).Concat(YAxes)
                Axis.Track()
            Next
            If _Rotation = RotationQuad.ROTATE_90 Then
                G.TranslateTransform(Width, 0)
                G.RotateTransform(90)
                W = Height : H = Width
            End If
            If Border.Style = BorderStyleControl.SUNKEN Then ControlPaint.DrawBorder3D(G, 0, 0, CInt(W), CInt(H), Border3DStyle.Sunken)
            Dim Area As New RectangleF(4, 4, W - 8, H - 8)

            ' Labels take a row at the top or bottom; centred ones are drawn over the data view.
            Dim Centred As New List(Of PlotLabelBasic)
            For Each Label As PlotLabelBasic In Labels
                If Label.Text = "" Then Continue For
                Dim Row As Single = Font.GetHeight(G) + 2
                Select Case Label.TextLayout.AlignmentVertical.Style
                    Case StringAlignment.Far
                        DrawText(G, Label.Text, Font, Label.ForeColor, New RectangleF(Area.X, Area.Y, Area.Width, Row), Label.TextLayout.AlignmentHorizontal.Style, StringAlignment.Center)
                        Area.Y += Row : Area.Height -= Row
                    Case StringAlignment.Near
                        Area.Height -= Row
                        DrawText(G, Label.Text, Font, Label.ForeColor, New RectangleF(Area.X, Area.Bottom, Area.Width, Row), Label.TextLayout.AlignmentHorizontal.Style, StringAlignment.Center)
                    Case Else
                        Centred.Add(Label)
                End Select
            Next

            ' Legends stand at the right, one row per visible channel that names them.
            For Each Legend As PlotLegendBasic In Legends
                Dim Shown As List(Of PlotChannelBase) = Channels.Where(Function(C) C.Visible AndAlso C.LegendName = Legend.Name).ToList
                If Not Legend.Visible OrElse Shown.Count = 0 Then Continue For
                Dim Row As Single = Legend.Font.GetHeight(G) + 2
                Dim Wide As Single = Shown.Max(Function(C) G.MeasureString(C.TitleText, Legend.Font).Width) + 24
                Area.Width -= Wide + 4
                Dim X As Single = Area.Right + 4, Y As Single = Area.Y
                For Each Channel As PlotChannelBase In Shown
                    Using Pen As New Pen(Channel.Color, 2)
                        G.DrawLine(Pen, X + 2, Y + Row / 2, X + 16, Y + Row / 2)
                    End Using
                    DrawText(G, Channel.TitleText, Legend.Font, Legend.ForeColor, New RectangleF(X + 20, Y, Wide - 20, Row), StringAlignment.Near, StringAlignment.Center)
                    Y += Row
                Next
            Next

            ' X axes stack below the data view, Y axes to its left.
            Dim XShown As List(Of PlotXAxis) = XAxes.Where(Function(A) A.Visible).ToList
            Dim YShown As List(Of PlotYAxis) = YAxes.Where(Function(A) A.Visible).ToList
            Dim Data As New RectangleF(Area.X, Area.Y + 6, Area.Width - 10, Area.Height - 6)
            For Each Axis As PlotXAxis In XShown
                Data.Height -= Depth(G, Axis, 0)
            Next
            Dim Widths As New List(Of Single)
            For Each Axis As PlotYAxis In YShown
                Widths.Add(Depth(G, Axis, Axis.Ticks(Data.Height, 40, False).Select(Function(V) G.MeasureString(Axis.ScaleDisplay.TextFormatting.Format(V), Axis.ScaleDisplay.TickMajor.Font).Width).DefaultIfEmpty(0).Max))
                Data.X += Widths.Last : Data.Width -= Widths.Last
            Next
            If Data.Width < 2 OrElse Data.Height < 2 Then Exit Sub

            If DataViews.Any(Function(V) V.FillInside.Visible) Then G.FillRectangle(Brushes.White, Data)
            For Each Axis As PlotAxis In XShown.Cast(Of PlotAxis).Concat(YShown).Where(Function(A) A.GridLines.Visible)
                Using Pen As New Pen(Axis.GridLines.Color) With {.DashStyle = DashStyle.Dot}
                    If TypeOf Axis Is PlotXAxis Then
                        For Each V As Double In Axis.Ticks(Data.Width, 80, False)
                            G.DrawLine(Pen, Data.Left + Axis.Place(V, Data.Width), Data.Top, Data.Left + Axis.Place(V, Data.Width), Data.Bottom)
                        Next
                    Else
                        For Each V As Double In Axis.Ticks(Data.Height, 40, False)
                            G.DrawLine(Pen, Data.Left, Data.Bottom - Axis.Place(V, Data.Height), Data.Right, Data.Bottom - Axis.Place(V, Data.Height))
                        Next
                    End If
                End Using
            Next

            Dim Saved As GraphicsState = G.Save()
            G.SetClip(Data)
            For Each Channel As PlotChannelBase In Channels
                If Channel.Visible AndAlso Channel.XAxis IsNot Nothing AndAlso Channel.YAxis IsNot Nothing Then DrawChannel(G, Channel, Data)
            Next
            G.Restore(Saved)

            Dim Top As Single = Data.Bottom
            For Each Axis As PlotXAxis In XShown
                DrawXAxis(G, Axis, Data, Top)
                Top += Depth(G, Axis, 0)
            Next
            Dim Right As Single = Data.Left
            For I As Integer = 0 To YShown.Count - 1
                DrawYAxis(G, YShown(I), Data, Right, Widths(I))
                Right -= Widths(I)
            Next
            For Each Label As PlotLabelBasic In Centred
                DrawText(G, Label.Text, Font, Label.ForeColor, Data, Label.TextLayout.AlignmentHorizontal.Style, StringAlignment.Center)
            Next
            G.ResetTransform()
            MyBase.OnPaint(e)
        End Sub

        ' The room an axis takes beside the data view: tick labels (LabelWidth across a Y axis) and title.
        Private Function Depth(ByVal G As Graphics, ByVal Axis As PlotAxis, ByVal LabelWidth As Single) As Single
            Dim Result As Single = 6 + If(Axis.Title.Visible, Axis.Title.Font.GetHeight(G) + 2, 0)
            Return Result + If(TypeOf Axis Is PlotXAxis, Axis.ScaleDisplay.TickMajor.Font.GetHeight(G), LabelWidth)
        End Function

        Private Sub DrawChannel(ByVal G As Graphics, ByVal Channel As PlotChannelBase, ByVal Data As RectangleF)
            Dim Markers As Boolean = TypeOf Channel Is PlotChannelTrace AndAlso CType(Channel, PlotChannelTrace).Markers.Visible
            Dim Line As New List(Of PointF)
            Using Pen As New Pen(Channel.Color, If(Channel Is FocusedChannel, 2, 1)), Brush As New SolidBrush(Channel.Color)
                For Each P As PlotDataPoint In Channel.DataCollection.Concat({New PlotDataPoint With {.Empty = True}})
                    If P.Empty Then
                        ' A line breaks at an empty point; a lone point shows as a dot.
                        If Line.Count > 1 Then G.DrawLines(Pen, Line.ToArray)
                        If Line.Count = 1 Then G.FillRectangle(Brush, Line(0).X - 1, Line(0).Y - 1, 3, 3)
                        Line.Clear()
                    Else
                        Line.Add(New PointF(Data.Left + Channel.XAxis.Place(P.X, Data.Width), Data.Bottom - Channel.YAxis.Place(P.Y, Data.Height)))
                        If Markers Then G.FillRectangle(Brush, Line.Last.X - 2, Line.Last.Y - 2, 5, 5)
                    End If
                Next
            End Using
        End Sub

        Private Sub DrawXAxis(ByVal G As Graphics, ByVal Axis As PlotXAxis, ByVal Data As RectangleF, ByVal Top As Single)
            Dim Tick As PlotTick = Axis.ScaleDisplay.TickMajor
            Dim Row As Single = Tick.Font.GetHeight(G)
            Using Pen As New Pen(Axis.Color), Minor As New Pen(Pick(Axis.ScaleDisplay.TickMinor.Color, Axis.Color)), Major As New Pen(Pick(Tick.Color, Axis.Color))
                G.DrawLine(Pen, Data.Left, Top, Data.Right, Top)
                For Each V As Double In Axis.Ticks(Data.Width, 80, True)
                    G.DrawLine(Minor, Data.Left + Axis.Place(V, Data.Width), Top, Data.Left + Axis.Place(V, Data.Width), Top + 2)
                Next
                For Each V As Double In Axis.Ticks(Data.Width, 80, False)
                    Dim X As Single = Data.Left + Axis.Place(V, Data.Width)
                    G.DrawLine(Major, X, Top, X, Top + 4)
                    DrawText(G, Axis.ScaleDisplay.TextFormatting.Format(V), Tick.Font, Pick(Tick.ForeColor, Axis.Color), New RectangleF(X - 60, Top + 5, 120, Row), StringAlignment.Center, StringAlignment.Near)
                Next
            End Using
            If Axis.Title.Visible Then DrawText(G, Axis.Title.Text, Axis.Title.Font, Pick(Axis.Title.ForeColor, Axis.Color), New RectangleF(Data.Left, Top + 5 + Row, Data.Width, Axis.Title.Font.GetHeight(G) + 2), StringAlignment.Center, StringAlignment.Near)
        End Sub

        Private Sub DrawYAxis(ByVal G As Graphics, ByVal Axis As PlotYAxis, ByVal Data As RectangleF, ByVal Right As Single, ByVal Wide As Single)
            Dim Tick As PlotTick = Axis.ScaleDisplay.TickMajor
            Dim Row As Single = Tick.Font.GetHeight(G)
            Using Pen As New Pen(Axis.Color), Minor As New Pen(Pick(Axis.ScaleDisplay.TickMinor.Color, Axis.Color)), Major As New Pen(Pick(Tick.Color, Axis.Color))
                G.DrawLine(Pen, Right, Data.Top, Right, Data.Bottom)
                For Each V As Double In Axis.Ticks(Data.Height, 40, True)
                    G.DrawLine(Minor, Right - 2, Data.Bottom - Axis.Place(V, Data.Height), Right, Data.Bottom - Axis.Place(V, Data.Height))
                Next
                For Each V As Double In Axis.Ticks(Data.Height, 40, False)
                    Dim Y As Single = Data.Bottom - Axis.Place(V, Data.Height)
                    G.DrawLine(Major, Right - 4, Y, Right, Y)
                    DrawText(G, Axis.ScaleDisplay.TextFormatting.Format(V), Tick.Font, Pick(Tick.ForeColor, Axis.Color), New RectangleF(Right - Wide, Y - Row / 2, Wide - 5, Row), StringAlignment.Far, StringAlignment.Center)
                Next
            End Using
            If Axis.Title.Visible Then
                ' The title reads upwards along the band's outer edge.
                Dim Saved As GraphicsState = G.Save()
                G.TranslateTransform(Right - Wide, Data.Bottom)
                G.RotateTransform(-90)
                DrawText(G, Axis.Title.Text, Axis.Title.Font, Pick(Axis.Title.ForeColor, Axis.Color), New RectangleF(0, 0, Data.Height, Axis.Title.Font.GetHeight(G) + 2), StringAlignment.Center, StringAlignment.Near)
                G.Restore(Saved)
            End If
        End Sub

        Private Shared Function Pick(ByVal Colour As Color, ByVal Otherwise As Color) As Color
            Return If(Colour.IsEmpty, Otherwise, Colour)
        End Function

        Private Sub DrawText(ByVal G As Graphics, ByVal Text As String, ByVal TextFont As Font, ByVal Colour As Color, ByVal Box As RectangleF, ByVal Across As StringAlignment, ByVal Down As StringAlignment)
            Using Brush As New SolidBrush(Pick(Colour, ForeColor)), Format As New StringFormat With {.Alignment = Across, .LineAlignment = Down}
                G.DrawString(Text, TextFont, Brush, Box, Format)
            End Using
        End Sub
    End Class
End Namespace

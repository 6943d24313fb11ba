' Three Windows Forms controls extend the standard tree view, list view and data grid with
' behaviour their bases lack. The tree view scrolls while something is dragged near its top or
' bottom edge and expands a node the cursor rests on. Two timers drive this, and the drag and
' mouse events start and stop them. It also sets and limits the native label-edit box through
' user32 messages. The list view repaints its focused item in custom colours when focus leaves,
' confining each repaint to one row through a Begin/End item-update pair that its WndProc honours,
' and forwards vertical scroll messages to a linked control. The data grid raises events for Enter
' and Delete, can swallow mouse-downs on column headers, and defers current-cell changes made
' while a cell change is still being handled.
Option Explicit On 

Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices

''' <summary>
''' Extended TreeView which supports scrolling when dragging
''' </summary>
''' <remarks></remarks>
Public Class Ex_TreeView
    Inherits System.Windows.Forms.TreeView

    ''' <summary>
    ''' Argument to Scroll; any value other than UP scrolls down.
    ''' </summary>
    Public Enum SCROLLTYPE
        UP = 1
        DOWN = 2
    End Enum

    ''' <summary>
    ''' Ticks every 150 ms from the start of a drag until mouse-up or drag-leave, scrolling when the
    ''' cursor is near an edge.
    ''' </summary>
    Private WithEvents m_ScrollTimer As Timer
    ''' <summary>
    ''' One-shot timer: DragOver starts it and its own Tick stops it.
    ''' </summary>
    Private WithEvents m_ExpandTimer As Timer

    Private m_Dragging As Boolean
    ''' <summary>
    ''' Sent with EM_LIMITTEXT when a label edit begins; stays 0 until set.
    ''' </summary>
    Private m_MaxLabelLength As Integer

    ''' <summary>
    ''' Cursor position in client coordinates, captured when the expand timer starts and compared on
    ''' its tick.
    ''' </summary>
    Private m_MousePos As Point
    Private m_MousePos2 As Point
   
    Private Const TV_FIRST As Int32 = &H1100& ' 01/08/2005
    ''' <summary>
    ''' Returns the handle of the label-edit box, or zero when no edit is open.
    ''' </summary>
    Private Const TVM_GETEDITCONTROL = TV_FIRST + 15
    Private Const EM_LIMITTEXT = &HC5 ' 01/08/2005
    <DllImport("user32", _
    EntryPoint:="SendMessageA", _
    CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    SetLastError:=True, _
    ExactSpelling:=True)> _
      Private Shared Function SendMessage(ByVal hwnd As IntPtr, ByVal wMsg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As IntPtr '01/08/2005
    End Function

    Private Declare Function SetWindowText Lib "user32" Alias "SetWindowTextA" _
                (ByVal hwnd As IntPtr, _
                 ByVal lpString As String) As Long

    Public ReadOnly Property IsDragging() As Boolean
        Get
            Return m_Dragging
        End Get
    End Property

    Public Property MaxLabelLength() As Integer
        Get
            Return m_MaxLabelLength
        End Get
        Set(ByVal Value As Integer)
            m_MaxLabelLength = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()

        'Initialize The Timers
        m_ScrollTimer = New Timer()
        ' Sets how often an edge-scroll step happens during a drag.
        m_ScrollTimer.Interval = 150
        m_ScrollTimer.Enabled = False

        m_ExpandTimer = New Timer()
        ' The cursor must stay still for this long before a node expands.
        m_ExpandTimer.Interval = 1000
        m_ExpandTimer.Enabled = False
    End Sub

    Public Sub Scroll(ByVal ScrollDirection As SCROLLTYPE)

        If ScrollDirection = SCROLLTYPE.UP Then
            ' &H115 has the same value as WM_VSCROLL in Ex_ListView; wParam 0 scrolls one line up
            ' and 1 one line down.
            SendMessage(MyBase.Handle, &H115, 0, 1)
        Else
            SendMessage(MyBase.Handle, &H115, 1, 1)
        End If
        Exit Sub


    End Sub

    Public Sub StopTimers()
        m_ExpandTimer.Stop()
        m_ScrollTimer.Stop()
    End Sub

    Private Sub ExTreeView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' Selects the node under the pointer before any drag starts; clicking blank space yields
        ' Nothing and clears the selection.
        sender.SelectedNode = sender.GetNodeAt(e.X, e.Y)
    End Sub

    Private Sub ExTreeView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles MyBase.ItemDrag
        ' Both ItemDrag and DragEnter arm scrolling, so it works for drags starting here and for
        ' drags coming from other controls.
        m_Dragging = True
        m_ScrollTimer.Start()
    End Sub

    Private Sub ExTreeView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        ' Only a drag this control has marked active is ended here.
        If m_Dragging = True Then
            m_ScrollTimer.Stop()
            m_Dragging = False
        End If
    End Sub

    Private Sub Ex_TreeView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter
        m_Dragging = True
        m_ScrollTimer.Start()
    End Sub

    Private Sub Ex_TreeView_DragLeave(ByVal sender As Object, ByVal e As _
                   System.EventArgs) Handles MyBase.DragLeave
        m_Dragging = False
        m_ScrollTimer.Stop()
    End Sub

    Private Sub m_ScrollTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ScrollTimer.Tick

        Dim ClientPos As Point = PointToClient(Cursor.Position)

        ' Scrolls only while the pointer is horizontally inside the control.
        If ClientPos.X > 0 And ClientPos.X < Width Then

            ' Matches Y between Height-20 and Height: with Height 200, Y 190 gives 210, which is
            ' above 200 and below 220, so it scrolls down.
            If ClientPos.Y + 20 > Height And ClientPos.Y + 20 < Height + 20 Then
                Scroll(SCROLLTYPE.DOWN)
            ElseIf ClientPos.Y < 20 And ClientPos.Y > -20 Then
                Scroll(SCROLLTYPE.UP)
            End If

        End If
    End Sub

    Private Sub m_ExpandTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ExpandTimer.Tick
        Dim ClientPos As Point = PointToClient(Cursor.Position)

        ' Expands only if the pointer has not moved since the timer started; any movement cancels
        ' this round.
        If m_MousePos.Y = ClientPos.Y And m_MousePos.X = ClientPos.X Then
            Dim NodeHit As TreeNode = GetNodeAt(ClientPos)

            If Not NodeHit Is Nothing Then NodeHit.Expand()
        End If

        ' Stopping here makes each countdown one-shot; the next DragOver re-arms it with a fresh
        ' position.
        m_ExpandTimer.Stop()

    End Sub

    Private Sub ExTreeView_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragOver

        ' The Enabled check keeps repeated DragOver events from restarting the countdown and
        ' overwriting the saved position.
        If m_ExpandTimer.Enabled = False And m_Dragging = True Then
            m_MousePos = PointToClient(Cursor.Position)
            m_ExpandTimer.Start()
        End If
    End Sub

    Public Sub SetLabelEditText(ByVal Text As String)
        Dim hEdit As IntPtr

        hEdit = SendMessage(Handle, TVM_GETEDITCONTROL, 0, 0)
        If hEdit.ToInt32 <> 0 Then
            SetWindowText(hEdit, Text)
        End If
    End Sub

    Private Sub ExTreeView_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles MyBase.BeforeLabelEdit
        Dim hEdit As IntPtr
        hEdit = SendMessage(Handle, TVM_GETEDITCONTROL, 0, 0)
        If hEdit.ToInt32 <> 0 Then
            ' Caps the number of characters the user can type into the label being edited.
            SendMessage(hEdit, EM_LIMITTEXT, m_MaxLabelLength, 0)
        End If
    End Sub

End Class
''' <summary>
''' Extended listview which supports inactive highlighting and several other features
''' </summary>
''' <remarks></remarks>
Partial Public Class Ex_ListView

    Private Enum LVM As Integer
        LVM_FIRST = &H1000
        LVM_SETEXTENDEDLISTVIEWSTYLE = LVM_FIRST + &H36
        LVM_GETEXTENDEDLISTVIEWSTYLE = LVM_FIRST + &H37
    End Enum
    ''' <summary>
    ''' Each value is a single bit, so styles combine with Or.
    ''' </summary>
    Private Enum LVS_EX As Integer
        LVS_EX_GRIDLINES = 1
        LVS_EX_SUBITEMIMAGES = 2
        LVS_EX_CHECKBOXES = 4
        LVS_EX_TRACKSELECT = 8
        LVS_EX_HEADERDRAGDROP = 16
        LVS_EX_FULLROWSELECT = 32
        LVS_EX_ONECLICKACTIVATE = 64
        LVS_EX_TWOCLICKACTIVATE = 128
        LVS_EX_FLATSB = 256
        LVS_EX_REGIONAL = 512
        LVS_EX_INFOTIP = 1024
        LVS_EX_UNDERLINEHOT = 2048
        LVS_EX_UNDERLINECOLD = 4096
        LVS_EX_MULTIWORKAREAS = 8192
        LVS_EX_LABELTIP = 16384
        LVS_EX_BORDERSELECT = 32768
        LVS_EX_DOUBLEBUFFER = 65536
        LVS_EX_HIDELABELS = 131072
        LVS_EX_SINGLEROW = 262144
        LVS_EX_SNAPTOGRID = 524288
        LVS_EX_SIMPLESELECT = 1048576
    End Enum

    Public Enum SCROLL_DIRECTION
        HORIZ_LEFT
        HORIZ_RIGHT
        VERT_UP
        VERT_DOWN
    End Enum
    Private Declare Function ValidateRect Lib "user32" (ByVal hwnd As IntPtr, ByRef lpRect As RECT) As Integer
    ''' <summary>
    ''' Field order matches the Win32 RECT layout, because it is passed ByRef to ValidateRect.
    ''' </summary>
    Private Structure RECT
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure


    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' Registers the control with the container so it is disposed with it.
        Me.New()
        Container.Add(Me)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private MouseHovered As Boolean = False
    ''' <summary>
    ''' Index of the item that last showed the inactive colours; GotFocus restores this one.
    ''' </summary>
    Private LastFocusedIndex As Integer = 0
    Private CurrentFocusedIndex As Integer = 0

    Private _ShowInactiveHighlight As Boolean = False
    Private _InactiveHighlight As System.Drawing.Color = Color.FromKnownColor(KnownColor.Highlight)
    Private _InactiveHighlightText As System.Drawing.Color = Color.FromKnownColor(KnownColor.HighlightText)

    ''' <summary>
    ''' While True, WndProc suppresses background erases and repaints only the item at
    ''' _UpdateItemIndex.
    ''' </summary>
    Private _UpdatingItem As Boolean = False
    Private _UpdateItemIndex As Integer

    ''' <summary>
    ''' Receives a copy of every WM_VSCROLL this control gets; Nothing disables forwarding.
    ''' </summary>
    Private _VerticalScrollLinkedControl As Control

    Private Const LVM_FIRST As Int32 = &H1000& ' 01/08/2005
    Private Const LVM_GETEDITCONTROL = LVM_FIRST + 24
    Private Const WM_HSCROLL = &H114
    Private Const WM_VSCROLL = &H115
    Private Const WM_ERASEBKGND = &H14
    Private Const WM_PAINT = &HF
    Private Const WM_NULL = &H0

    <DllImport("user32", _
      EntryPoint:="SendMessageA", _
      CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
      SetLastError:=True, _
      ExactSpelling:=True)> _
      Private Shared Function SendMessage(ByVal hwnd As IntPtr, ByVal wMsg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As IntPtr '01/08/2005
    End Function


    Private Declare Function SetWindowText Lib "user32" Alias "SetWindowTextA" _
                (ByVal hwnd As IntPtr, _
                 ByVal lpString As String) As Long

    Public Property ShowInactiveHighlight() As Boolean


        Set(ByVal Value As Boolean)
            _ShowInactiveHighlight = Value

            If _ShowInactiveHighlight = True Then
                ' Hiding the native selection when unfocused leaves the custom colours as the only
                ' highlight.
                Me.HideSelection = True
            End If
        End Set
        Get
            Return _ShowInactiveHighlight
        End Get
    End Property

    'NOTE: When setting InactiveHighlight and InactiveHighlightText colors at design time, ensure ShowInactiveHighlight is true before proceeding.
    'This is so that the setting of the colours can be confirmed in the form of a response from the property page in VB

    Public Property InactiveHighlight() As System.Drawing.Color
        Set(ByVal Value As System.Drawing.Color)
            _InactiveHighlight = Value
        End Set
        Get
            Return _InactiveHighlight
        End Get

    End Property

    Public Property InactiveHighlightText() As System.Drawing.Color
       
        Set(ByVal Value As System.Drawing.Color)
            _InactiveHighlightText = Value
        End Set
        Get
            Return _InactiveHighlightText
        End Get

    End Property

    Public Sub SetVerticalScrollLinkedControl(ByVal ctl As Control)
        _VerticalScrollLinkedControl = ctl
    End Sub


    Public Sub SetLabelEditText(ByVal Text As String)
        Dim hEdit As IntPtr
        hEdit = SendMessage(Handle, LVM_GETEDITCONTROL, 0, 0)
        If hEdit.ToInt32 <> 0 Then
            SetWindowText(hEdit, Text)
        End If
    End Sub

    Public Sub Scroll(ByVal Direction As SCROLL_DIRECTION)
        Select Case Direction
            Case SCROLL_DIRECTION.HORIZ_LEFT
                ' wParam 0 steps one line left or up and 1 one line right or down; lParam 0
                ' targets the window's own scroll bar.
                SendMessage(MyBase.Handle, WM_HSCROLL, 0, 0)
                Exit Sub
            Case SCROLL_DIRECTION.HORIZ_RIGHT
                SendMessage(MyBase.Handle, WM_HSCROLL, 1, 0)
                Exit Sub
            Case SCROLL_DIRECTION.VERT_DOWN
                SendMessage(MyBase.Handle, WM_VSCROLL, 1, 0)
                Exit Sub
            Case SCROLL_DIRECTION.VERT_UP
                SendMessage(MyBase.Handle, WM_VSCROLL, 0, 0)
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Call before changing the item; the index is range-checked only later, in WndProc.
    ''' </summary>
    Public Sub BeginItemUpdate(ByVal Index As Integer)
        _UpdatingItem = True
        _UpdateItemIndex = Index

    End Sub

    Public Sub EndItemUpdate()
        If _UpdatingItem = True Then
            ' Update flushes the pending paint while the flag is still set, so WndProc restricts
            ' it to one row; clearing the flag first would repaint the whole control.
            Me.Update()
            _UpdatingItem = False
            ' Assigning Nothing to an Integer stores 0.
            _UpdateItemIndex = Nothing
        End If
    End Sub
   
    Private Sub Ex_ListView_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseHover
        ' ResetMouseEventArgs lets MouseHover fire again; the flag limits the reset to once per
        ' hover and once on the following move.
        If MouseHovered = False Then
            MouseHovered = True
            Me.ResetMouseEventArgs()
        End If
    End Sub


    Private Sub Ex_ListView_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If MouseHovered = True Then
            MouseHovered = False
            Me.ResetMouseEventArgs()
        End If
    End Sub

    Private Sub Ex_ListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
        ' If no item has focus, Current keeps its value while Last still takes it.
        LastFocusedIndex = CurrentFocusedIndex

        If Not (Me.FocusedItem Is Nothing) Then
            CurrentFocusedIndex = Me.FocusedItem.Index
        End If

    End Sub


    Private Sub Ex_ListView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        ' An index that no longer exists raises an error that is skipped, so EndItemUpdate still
        ' runs.
        On Error Resume Next
        If _ShowInactiveHighlight = True Then
            Me.BeginItemUpdate(LastFocusedIndex)
            ' Restores the control's own colours rather than any per-item colours the item had
            ' before.
            Me.Items(LastFocusedIndex).BackColor = Me.BackColor
            Me.Items(LastFocusedIndex).ForeColor = Me.ForeColor
            Me.EndItemUpdate()
        End If
    End Sub

    Private Sub Ex_ListView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        On Error Resume Next
        If _ShowInactiveHighlight = True Then
            ' Remembered so GotFocus clears the same item even if the selection changes meanwhile.
            LastFocusedIndex = CurrentFocusedIndex
            Me.BeginItemUpdate(LastFocusedIndex)
            Me.Items(CurrentFocusedIndex).BackColor = _InactiveHighlight
            Me.Items(CurrentFocusedIndex).ForeColor = _InactiveHighlightText
            Me.EndItemUpdate()
        End If
    End Sub

    'Overrides for removing flicker when invalidating items

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        Dim lvRect As RECT
        If _UpdatingItem Then
            Select Case m.Msg
                Case WM_ERASEBKGND
                    ' Turning the erase into WM_NULL before the base sees it stops the background
                    ' flashing during the item repaint.
                    m.Msg = WM_NULL

                Case WM_PAINT
                    lvRect = New RECT
                    ' Validating the whole client area discards the pending invalid region, and
                    ' only the item's bounds are invalidated again.
                    lvRect.Top = 0
                    lvRect.Left = 0
                    lvRect.Bottom = Me.Height
                    lvRect.Right = Me.Width
                    ValidateRect(Me.Handle, lvRect)
                    ' An index outside 0 to Count-1 leaves nothing invalidated, so nothing
                    ' repaints.
                    If _UpdateItemIndex >= 0 AndAlso _UpdateItemIndex < Items.Count Then
                        Me.Invalidate(Items(_UpdateItemIndex).Bounds)
                    End If
            End Select
        End If


        If m.Msg = WM_VSCROLL Then
            If (Not (_VerticalScrollLinkedControl Is Nothing)) Then
                ' Forwarded before the base handles it, with the same wParam and lParam, so the
                ' linked control scrolls by the same step.
                SendMessage(_VerticalScrollLinkedControl.Handle, m.Msg, m.WParam.ToInt32, m.LParam.ToInt32) '01/08/2005
            End If
        End If

        MyBase.WndProc(m)
    End Sub

End Class

''' <summary>
''' ExtendedDataGrid Control Supports Keypress Of Enter Or Delete
''' Supports Blocking Column Header Mouse Clicks
''' </summary>
''' <remarks></remarks>
Public Class Ex_DataGrid
    Inherits System.Windows.Forms.DataGrid

    Public Event EnterPressed()
    Public Event DeletePressed()

    ''' <summary>
    ''' Header clicks pass through unless this is set to False.
    ''' </summary>
    Private _AllowColumnHeaderMouseDown As Boolean = True
    ''' <summary>
    ''' True only while OnCurrentCellChanged runs, which is when CurrentCellChanged handlers run.
    ''' </summary>
    Private _CellChanging As Boolean

    Public Property AllowColumnHeaderMouseDown() As Boolean


        Get
            Return _AllowColumnHeaderMouseDown
        End Get
        Set(ByVal Value As Boolean)
            _AllowColumnHeaderMouseDown = Value
        End Set
    End Property


    ''' <summary>
    ''' Mono's grid ignores a current cell set while it is still setting one, as a CurrentCellChanged
    ''' handler does to move on to another column: such a cell is set once the grid has finished.
    ''' </summary>
    Public Shadows Property CurrentCell() As DataGridCell
        Get
            Return MyBase.CurrentCell
        End Get
        Set(ByVal Value As DataGridCell)
            ' BeginInvoke queues the assignment until the current message finishes; the queued
            ' lambda re-enters this setter, and by then the flag is False. Being Shadows, this
            ' runs only through references typed as Ex_DataGrid.
            If _CellChanging Then BeginInvoke(New Action(Sub() CurrentCell = Value)) Else MyBase.CurrentCell = Value
        End Set
    End Property

    Protected Overrides Sub OnCurrentCellChanged(ByVal e As System.EventArgs)
        _CellChanging = True
        MyBase.OnCurrentCellChanged(e)
        _CellChanging = False
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        ' keyData is ignored and the key is read from WParam; the events are raised first and
        ' never stop the base from handling the key.
        If msg.WParam.ToInt32 = 13 Then 'Enter
            RaiseEvent EnterPressed()
        End If
        If msg.WParam.ToInt32 = 46 Then 'Delete
            RaiseEvent DeletePressed()
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim mousePos As System.Drawing.Point
        mousePos.X = e.X
        mousePos.Y = e.Y

        Dim myhittest As DataGrid.HitTestInfo = Me.HitTest(mousePos)

        ' Mouse-downs anywhere other than a column header always reach the base.
        If myhittest.Type = DataGrid.HitTestType.ColumnHeader Then

            If Not _AllowColumnHeaderMouseDown Then
                ' Skipping the base means the grid never processes the click and MouseDown
                ' handlers are not raised.
                Exit Sub
            End If
        End If

        MyBase.OnMouseDown(e)

    End Sub

End Class

' Shows a data word as a row of Label cells, one per bit plus non-bit cells such as parity and
' sync, and lets the user mark a field on it with MSB, LSB and SIGN markers by clicking or
' dragging. Setting the format through a constructor or EntryType makes InitialiseEntryFormat
' rebuild the DisplayItems list. Redraw then lays the cells out from the last list item on the
' left to the first on the right, and wires their mouse and drag handlers. SetMSBPos, SetLSBPos
' and SetSIGNPos hold the rules for where markers may go and keep _MSB, _LSB and _Sign in step.
' They recolour cells through DisplayItem.BitType, fill DATA between the ends via FillData and
' raise the change events. Bits that callers mark as Used are drawn hatched, and Overlapped
' reports whether the current field runs into them.
Option Explicit On

Imports System.ComponentModel
Imports DevComponents.DotNetBar

Public Class BitEntry

    ''' <summary>
    ''' Starts in ARINC429 format. Both constructors must run InitializeComponent before
    ''' InitialiseEntryFormat, which uses lblBitFieldLabel and ToolTip.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        _EntryType = BitEntryType.ARINC429

        InitialiseEntryFormat()
    End Sub

    Public Sub New(ByVal EntryType As BitEntryType)
        MyBase.New()

        InitializeComponent()

        _EntryType = EntryType

        InitialiseEntryFormat()
    End Sub

    ''' <summary>
    ''' Each value selects a cell layout, an editable range and default MSB/LSB positions in
    ''' InitialiseEntryFormat and Reset.
    ''' </summary>
    Public Enum BitEntryType
        ARINC429 = 0
        ARINC429_SDI = 1
        MILSTD1553 = 2
        MILSTD1553_DOUBLE = 3
        ARINC717 = 4
    End Enum

#Region "Private vars"
    Private _EntryType As BitEntryType
    ''' <summary>
    ''' Cells are held in display-list order. For ARINC 429, index 0 is bit 1; for MIL-STD-1553,
    ''' index 0 is the parity cell and index 1 is bit 1. Use Bit() for bit positions and the indexer
    ''' for list slots.
    ''' </summary>
    Private _DisplayItems As New DisplayItems
    ''' <summary>
    ''' Right edge reached by the last layout; the Resize handler compares Width with it.
    ''' </summary>
    Private _DisplayWidth As Integer
    Private _ReadOnly As Boolean

    Private _MSB As Integer
    ''' <summary>
    ''' 0 means no sign bit. Otherwise SetSIGNPos only accepts a position above _MSB, and SetMSBPos
    ''' and SetLSBPos refuse to reach it, so it stays above the field.
    ''' </summary>
    Private _Sign As Integer
    Private _LSB As Integer
    ''' <summary>
    ''' When True, moving one end moves the other by the same distance, so DataLength stays fixed.
    ''' </summary>
    Private _FixedDataLength As Boolean

    ''' <summary>
    ''' List indexes, not bit positions, of the leftmost and rightmost cells under the
    ''' lblBitFieldLabel overlay; 0 in the first one means no overlay.
    ''' </summary>
    Private _FirstBitFieldLabelPos As Integer
    Private _LastBitFieldLabelPos As Integer

    ''' <summary>
    ''' Lowest and highest bit positions any marker may be placed on; for ARINC 429 the label, SDI
    ''' and parity bits lie outside this range.
    ''' </summary>
    Private _MinEditableBitPos As Integer
    Private _MaxEditableBitPos As Integer

    ''' <summary>
    ''' _Dragging is set by Label_MouseDown and read by GiveFeedback. _DragCursor holds the last
    ''' cursor built by BuildDragCursor, with Cursors.Default meaning none has been built yet.
    ''' </summary>
    Private _Dragging As Boolean
    Private _DragCursor As Cursor = Cursors.Default

    ''' <summary>
    ''' Label_DragEnter calls this on the handle of each replaced drag cursor, releasing the icon
    ''' that Bitmap.GetHicon created in BuildDragCursor.
    ''' </summary>
    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

#End Region

#Region "Public props/ methods"
    Public Property EntryType() As BitEntryType
        Get
            EntryType = _EntryType
        End Get
        Set(ByVal Value As BitEntryType)
            _EntryType = Value

            ' Changing the format rebuilds every cell. MSB and LSB go back to the format default,
            ' the sign is cleared and all Used marks are lost, while FixedDataLength and ReadOnly
            ' keep their values.
            InitialiseEntryFormat()
        End Set
    End Property

    Public Property BitFieldLabel() As String
        Get
            BitFieldLabel = lblBitFieldLabel.Text
        End Get
        Set(ByVal Value As String)
            ' An empty value only hides the overlay and leaves its previous Text in place.
            If Value = "" Then
                lblBitFieldLabel.Visible = False
            Else
                lblBitFieldLabel.Text = Value
                lblBitFieldLabel.Visible = True
            End If
        End Set
    End Property

    Public Property [ReadOnly]() As Boolean
        Get
            [ReadOnly] = _ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            _ReadOnly = Value
            ' Resets the cursor of every editable cell. Turning ReadOnly off restores nothing
            ' here; Label_MouseMove sets the hand cursor again on the next move over a marker.
            If _ReadOnly Then
                Dim n As Integer
                For n = _MinEditableBitPos To _MaxEditableBitPos
                    _DisplayItems.Bit(n).Control.Cursor = Cursors.Default
                Next
            End If
        End Set
    End Property

    Public Property FixedDataLength() As Boolean
        Get
            FixedDataLength = _FixedDataLength
        End Get
        Set(ByVal Value As Boolean)
            _FixedDataLength = Value
        End Set
    End Property

    Public Property MSB() As Integer
        Get
            MSB = _MSB
        End Get
        Set(ByVal Value As Integer)
            ' Goes through SetMSBPos, so a refused position is ignored without error and the
            ' getter keeps the old value; LSB and SIGN below behave the same way.
            SetMSBPos(Value)
        End Set
    End Property

    Public Property LSB() As Integer
        Get
            LSB = _LSB
        End Get
        Set(ByVal Value As Integer)
            SetLSBPos(Value)
        End Set
    End Property

    Public Property SIGN() As Integer
        Get
            SIGN = _Sign
        End Get
        Set(ByVal Value As Integer)
            SetSIGNPos(Value)
        End Set
    End Property

    Public Property DataLength() As Integer
        Get
            ' Counts both ends: MSB 20 and LSB 15 give 6.
            DataLength = MSB - LSB + 1
        End Get
        Set(ByVal Value As Integer)
            ' Places LSB at MSB - Value + 1 without moving the MSB. SetLSBPos returns 1 both when
            ' it sets LSB to bit 1 and when the position is out of range; either way the field is
            ' then regrown downward by FillDataLengthFromMSB. For ARINC 429 with MSB 29, Value 5
            ' gives LSB 25. Value 25 asks for bit 5, below 9, so the fill takes over.
            If SetLSBPos(MSB - Value + 1, True) = 1 Then FillDataLengthFromMSB()
        End Set
    End Property

    Public ReadOnly Property Overlapped() As Boolean
        Get
            Dim n As Integer
            Dim DispItm As DisplayItem

            ' True as soon as one editable bit of the current field (MSB, LSB, SIGN or DATA) is
            ' also marked Used. When none is, the getter ends without Return and yields False.
            For n = _MinEditableBitPos To _MaxEditableBitPos
                DispItm = _DisplayItems.Bit(n)
                With DispItm
                    If (.BitType = DisplayItem.BIT_TYPE.DATA Or .BitType = DisplayItem.BIT_TYPE.MSB Or .BitType = DisplayItem.BIT_TYPE.LSB Or .BitType = DisplayItem.BIT_TYPE.SIGN) And .Used = True Then Return (True)
                End With
            Next
        End Get
    End Property

    'Misc format information functions
    Public ReadOnly Property MaxMSBPosition() As Byte
        Get
            ' These per-format limits are not read anywhere in this class; the setters check
            ' _MinEditableBitPos and _MaxEditableBitPos instead.
            Select Case _EntryType
                Case BitEntryType.ARINC429
                    Return (31)
                Case BitEntryType.ARINC429_SDI
                    Return (31)
                Case BitEntryType.ARINC717
                    Return (12)
                Case BitEntryType.MILSTD1553
                    Return (16)
                Case BitEntryType.MILSTD1553_DOUBLE
                    Return (32)
            End Select
        End Get
    End Property

    Public ReadOnly Property MinMSBPosition() As Byte
        Get
            Select Case _EntryType
                Case BitEntryType.ARINC429
                    Return (9)
                Case BitEntryType.ARINC429_SDI
                    Return (11)
                Case BitEntryType.ARINC717
                    Return (1)
                Case BitEntryType.MILSTD1553
                    Return (1)
                Case BitEntryType.MILSTD1553_DOUBLE
                    Return (1)
            End Select
        End Get
    End Property

    Public ReadOnly Property MaxSIGNPosition() As Byte
        Get
            Select Case _EntryType
                Case BitEntryType.ARINC429
                    Return (31)
                Case BitEntryType.ARINC429_SDI
                    Return (31)
                Case BitEntryType.ARINC717
                    Return (12)
                Case BitEntryType.MILSTD1553
                    Return (16)
                Case BitEntryType.MILSTD1553_DOUBLE
                    Return (32)
            End Select
        End Get
    End Property

    Public ReadOnly Property MinSIGNPosition() As Byte
        Get
            Select Case _EntryType
                Case BitEntryType.ARINC429
                    Return (10)
                Case BitEntryType.ARINC429_SDI
                    Return (12)
                Case BitEntryType.ARINC717
                    Return (2)
                Case BitEntryType.MILSTD1553
                    Return (2)
                Case BitEntryType.MILSTD1553_DOUBLE
                    Return (2)
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Per-format maximum field length reported to callers; the DataLength setter does not cap
    ''' against it.
    ''' </summary>
    Public ReadOnly Property MaxLength() As Byte
        Get
            Select Case _EntryType
                Case BitEntryType.ARINC429
                    Return (22)
                Case BitEntryType.ARINC429_SDI
                    Return (20)
                Case BitEntryType.ARINC717
                    Return (12)
                Case BitEntryType.MILSTD1553
                    Return (16)
                Case BitEntryType.MILSTD1553_DOUBLE
                    Return (32)
            End Select
        End Get
    End Property

    'This function enables the mapping of variables on to the bit columns displayed
    'Note that start pos is the most significant bit position
    Public Sub SetUsedBits(ByVal Used As Boolean, ByVal Start As Integer, Optional ByVal Length As Integer = 1)
        ' Length counts downward from Start, so Start 20 with Length 4 marks bits 20, 19, 18 and
        ' 17. Positions without a cell return Nothing from Bit and are skipped, and a Length of 0
        ' or less marks nothing.
        Dim BitNo As Integer
        Dim DispItm As DisplayItem

        For BitNo = Start To Start - Length + 1 Step -1
            DispItm = _DisplayItems.Bit(BitNo)
            If Not DispItm Is Nothing Then DispItm.Used = Used
        Next
    End Sub

    Public Sub ClearUsedBits()
        Dim BitNo As Integer
        Dim DispItm As DisplayItem

        ' Walks positions 0 to Count and clears Used on each cell found; positions that have no
        ' cell are skipped.
        For BitNo = 0 To _DisplayItems.Count
            DispItm = _DisplayItems.Bit(BitNo)
            If Not DispItm Is Nothing Then DispItm.Used = False
        Next
    End Sub

    Public Sub Reset()
        ' The sign is cleared first because SetMSBPos and SetLSBPos refuse any position at or
        ' above it. Fixed length is turned off so each call moves only its own end. For ARINC 429
        ' with MSB and LSB both at 30, SetMSBPos(29) first pulls LSB down to 29 and bit 30 reverts
        ' to SSM. SetLSBPos(29) then leaves a one-bit field shown as MSB.
        SetSIGNPos(0)
        _FixedDataLength = False

        Select Case _EntryType
            Case BitEntryType.ARINC429, BitEntryType.ARINC429_SDI
                SetMSBPos(29)
                SetLSBPos(29)
            Case BitEntryType.MILSTD1553
                SetMSBPos(16)
                SetLSBPos(16)
            Case BitEntryType.MILSTD1553_DOUBLE
                SetMSBPos(32)
                SetLSBPos(32)
            Case BitEntryType.ARINC717
                SetMSBPos(12)
                SetLSBPos(12)
        End Select
    End Sub

    'Gets the 1st unused bit position (this is used when facilitating automatic variable insertion)
    Public Function GetFirstUnusedBit() As Integer
        Dim BitNo As Integer
        Dim DispItm As DisplayItem

        ' Scans from the top editable bit downward and returns the highest bit that is neither
        ' Used nor SSM. For ARINC 429 with default markers and nothing used, that is 29, since 31
        ' and 30 are SSM. When every bit is taken, it still returns _MaxEditableBitPos.
        For BitNo = _MaxEditableBitPos To _MinEditableBitPos Step -1
            DispItm = _DisplayItems.Bit(BitNo)
            If Not DispItm.Used And Not DispItm.BitType = DisplayItem.BIT_TYPE.SSM Then Return (BitNo)
        Next
        Return (_MaxEditableBitPos)
    End Function

    'Gets the 1st unused bit position after the last used bit (this is used when facilitating automatic variable insertion)
    '23/11/13 - added SSM check to the used bits, as these should be treated as RESERVED bits for the purpose of setting LSBs!!
    Public Function GetFirstUnusedBitAfterLastUsedBit() As Integer
        Dim BitNo As Integer
        Dim DispItm As DisplayItem

        ' Scans upward from the lowest editable bit and returns the position just below the first
        ' bit that is Used or SSM, the top of the free run at the bottom. ARINC 429 with bits 20
        ' and up used returns 19. If the lowest editable bit itself is used, the result is one
        ' below _MinEditableBitPos.
        For BitNo = _MinEditableBitPos To _MaxEditableBitPos
            DispItm = _DisplayItems.Bit(BitNo)
            If DispItm.Used Or DispItm.BitType = DisplayItem.BIT_TYPE.SSM Then Return (BitNo - 1)
        Next
        Return (_MaxEditableBitPos)
    End Function

    Public Sub FillDataLengthFromMSB()
        Dim BitNo As Integer
        Dim DispItm As DisplayItem

        'Fill data length from msb BACKWARDS
        For BitNo = MSB - 1 To 1 Step -1
            ' The loop stops at the first bit below the MSB that is Used or has a fixed role such
            ' as LABEL, SDI, SSM or SIGN; if it runs out, BitNo ends at 0. ARINC 429 with MSB 29
            ' and bit 15 used stops at 15, so LSB becomes 16. With nothing used, it stops at label
            ' bit 8 and LSB becomes 9.
            DispItm = _DisplayItems.Bit(BitNo)
            With DispItm
                If Not ((Not .Used) And (.BitType = DisplayItem.BIT_TYPE.UNKNOWN Or .BitType = DisplayItem.BIT_TYPE.DATA Or .BitType = DisplayItem.BIT_TYPE.LSB)) Then Exit For
            End With
        Next
        ' The blocking bit itself is excluded. For MIL-STD-1553 with nothing used, the loop ends
        ' at 0 and LSB becomes 1.
        SetLSBPos(BitNo + 1)
    End Sub
#End Region

#Region "Private functions"
    'This function sets the structure to the specified format
    Private Sub InitialiseEntryFormat()
        Dim n As Integer

        ' All per-format state is reset here, and the control stays hidden until Redraw has laid
        ' out the new cells.
        _DisplayWidth = 0
        _Sign = 0
        _FirstBitFieldLabelPos = 0
        _LastBitFieldLabelPos = 0
        Me.Visible = False

        'Hide and remove buttons
        For n = 0 To _DisplayItems.Count - 1
            ' The loop bound is taken once before the first pass, so removing index 0 on each pass
            ' empties the list. Each Label is detached, has its tooltip cleared and is disposed.
            Me.Controls.Remove(_DisplayItems(0).Control)
            ToolTip.SetToolTip(_DisplayItems(0).Control, Nothing)
            _DisplayItems(0).Control.Dispose()
            _DisplayItems(0).Control = Nothing
            _DisplayItems.RemoveAt(0)
        Next

        'Set up new format
        Select Case _EntryType
            Case BitEntryType.ARINC429
                _MinEditableBitPos = 9
                _MaxEditableBitPos = 31
                ' MSB and LSB start on the same bit, a one-bit field, and the cell at _MSB is
                ' created with role MSB so the display matches.
                _MSB = 29 : _LSB = 29

                ' Cells are added bit 1 first, so in both ARINC 429 layouts the list index is the
                ' bit position minus 1.
                For n = 1 To 8
                    _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.LABEL, n)
                Next
                For n = 9 To 28
                    _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.UNKNOWN, n)
                Next
                _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.MSB, _MSB)
                _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.SSM, 30)
                _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.SSM, 31)
                _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.PARITY, 32)

                ' Indexes 7 down to 0 are bits 8 to 1, so the red overlay covers the eight label
                ' bits.
                _FirstBitFieldLabelPos = 7
                _LastBitFieldLabelPos = 0
                lblBitFieldLabel.Text = "Label"
                lblBitFieldLabel.BackColor = Color.Red
                lblBitFieldLabel.ForeColor = Color.White
            Case BitEntryType.ARINC429_SDI
                _MinEditableBitPos = 11
                _MaxEditableBitPos = 31
                _MSB = 29 : _LSB = 29

                For n = 1 To 8
                    _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.LABEL, n)
                Next
                _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.SDI, 9)
                _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.SDI, 10)
                For n = 11 To 28
                    _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.UNKNOWN, n)
                Next
                _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.MSB, _MSB)
                _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.SSM, 30)
                _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.SSM, 31)
                _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.PARITY, 32)

                _FirstBitFieldLabelPos = 7
                _LastBitFieldLabelPos = 0
                lblBitFieldLabel.Text = "Label"
                lblBitFieldLabel.BackColor = Color.Red
                lblBitFieldLabel.ForeColor = Color.White
            Case BitEntryType.MILSTD1553
                _MinEditableBitPos = 1
                _MaxEditableBitPos = 16
                _MSB = 16 : _LSB = 16

                ' Non-bit cells keep BitPos -1. The parity cell at index 0 is drawn rightmost and
                ' the three sync cells at indexes 17 to 19 leftmost, where the Sync overlay goes.
                _DisplayItems.Add(DisplayItem.ITEM_TYPE.NONBIT, DisplayItem.BIT_TYPE.PARITY)
                For n = 1 To 15
                    _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.UNKNOWN, n)
                Next
                _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.MSB, MSB)
                For n = 1 To 3
                    _DisplayItems.Add(DisplayItem.ITEM_TYPE.NONBIT, DisplayItem.BIT_TYPE.SYNC)
                Next

                _FirstBitFieldLabelPos = 19
                _LastBitFieldLabelPos = 17
                lblBitFieldLabel.Text = "Sync"
                lblBitFieldLabel.BackColor = Color.Red
                lblBitFieldLabel.ForeColor = Color.White
            Case BitEntryType.MILSTD1553_DOUBLE
                _MinEditableBitPos = 1
                _MaxEditableBitPos = 32
                _MSB = 32 : _LSB = 32

                _DisplayItems.Add(DisplayItem.ITEM_TYPE.NONBIT, DisplayItem.BIT_TYPE.PARITY)
                For n = 1 To 16
                    _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.UNKNOWN, n)
                Next
                ' A GAP item gets no cell in Redraw but shifts the following cells 5 pixels,
                ' splitting bits 1-16 from 17-32. It still counts in Count when the cell width is
                ' worked out.
                _DisplayItems.Add(DisplayItem.ITEM_TYPE.GAP, DisplayItem.BIT_TYPE.UNKNOWN)
                For n = 17 To 31
                    _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.UNKNOWN, n)
                Next
                _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.MSB, MSB)
                For n = 1 To 3
                    _DisplayItems.Add(DisplayItem.ITEM_TYPE.NONBIT, DisplayItem.BIT_TYPE.SYNC)
                Next

                ' Indexes 34 to 36 are the three sync cells, after parity, 16 bits, the gap and
                ' bits 17 to 32.
                _FirstBitFieldLabelPos = 36
                _LastBitFieldLabelPos = 34
                lblBitFieldLabel.Text = "Sync"
                lblBitFieldLabel.BackColor = Color.Red
                lblBitFieldLabel.ForeColor = Color.White
            Case BitEntryType.ARINC717
                _MinEditableBitPos = 1
                _MaxEditableBitPos = 12
                _MSB = 12 : _LSB = 12

                For n = 1 To 11
                    _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.UNKNOWN, n)
                Next
                _DisplayItems.Add(DisplayItem.ITEM_TYPE.BIT, DisplayItem.BIT_TYPE.MSB, MSB)

                ' No overlay for ARINC 717: a first position of 0 is treated by Redraw as none.
                _FirstBitFieldLabelPos = 0
                _LastBitFieldLabelPos = 0
                lblBitFieldLabel.Text = ""
                lblBitFieldLabel.BackColor = Color.Red
                lblBitFieldLabel.ForeColor = Color.White
        End Select

        ' Redraw sizes the new cells and adds them to Controls before the control is shown again.
        Redraw()
        Me.Visible = True
    End Sub

    'This function redraws the control
    Private Sub Redraw()
        Dim n As Integer
        Dim LabelPosX As Integer
        Dim LabelWidth As Integer
        Dim DispItm As DisplayItem

        'Don't bother redrawing if no display items have been set
        If _DisplayItems.Count = 0 Then Exit Sub

        ' Layout is suspended so the bounds changes below are applied together.
        SuspendLayout()

        'Spacing is calculated so a full tab sheet has an invisible vertical border all the way up
        'To achieve this no labels should be drawn to overlap the right hand edge.  To achiveve
        'the 1st label is drawn half way off the RHS and LH edges are drawn touching.  
        'Confusingly the code does not start drawing the labels from the left!!!
        LabelWidth = CInt(Width / _DisplayItems.Count)
        ' Cells are placed from the last list item to the first, each overlapping the previous one
        ' by a pixel so neighbouring borders share a line. This start value puts the first placed
        ' cell at x = 0. With Width 320 and 32 cells, LabelWidth is 10 and cells sit at 0, 9, 18
        ' and so on, so bit 1 lands at x = 279.
        LabelPosX = (-(LabelWidth - 1))

        For n = _DisplayItems.Count - 1 To 0 Step -1
            DispItm = _DisplayItems(n)
            With DispItm
                If .Type = DisplayItem.ITEM_TYPE.GAP Then
                    LabelPosX = LabelPosX + 5
                Else
                    LabelPosX = LabelPosX + (LabelWidth - 1)

                    .Control.SetBounds(LabelPosX, 0, LabelWidth, Me.Height)
                    .Control.BorderStyle = BorderStyle.FixedSingle
                    .Control.Text = ""
                    .Control.Visible = True
                    ' The font is only replaced when its size differs, so repeated redraws do not
                    ' create new Font objects.
                    If .Control.Font.Size <> 6 Then .Control.Font = New System.Drawing.Font(.Control.Font.FontFamily, 6, FontStyle.Regular)
                    .Control.TextAlign = ContentAlignment.BottomRight
                    .Control.ForeColor = Color.White
                    .Control.FlatStyle = System.Windows.Forms.FlatStyle.Flat
                    ' Tag carries the bit position (-1 for non-bit cells), and every mouse and
                    ' drag handler finds its DisplayItem through it.
                    .Control.Tag = .BitPos

                    ' Handlers are attached only when the cell first joins Controls, so Redraw can
                    ' run again on resize without doubling them.
                    If Not Me.Controls.Contains(.Control) Then
                        Me.Controls.Add(.Control)

                        'Set up appropriate events
                        AddHandler .Control.MouseDown, AddressOf Label_MouseDown
                        AddHandler .Control.MouseMove, AddressOf Label_MouseMove
                        AddHandler .Control.DragEnter, AddressOf Label_DragEnter
                        AddHandler .Control.DragDrop, AddressOf Label_DragDrop
                        AddHandler .Control.Click, AddressOf Label_Click
                    End If
                End If
            End With
        Next

        If _FirstBitFieldLabelPos > 0 And CType(lblBitFieldLabel.Text, String) <> "" Then
            ' The overlay runs from the left edge of the first index to the right edge of the
            ' last, inset one pixel on each side. For ARINC 429 with LabelWidth 10, it starts at
            ' bit 8's Left + 1 and is 7 * 9 + 10 - 2 = 71 pixels wide, covering bits 8 to 1.
            lblBitFieldLabel.Location = New Point(CType(_DisplayItems(_FirstBitFieldLabelPos).Control.Left, Integer) + 1, 1)
            lblBitFieldLabel.Size = New Size((CType(_DisplayItems(_LastBitFieldLabelPos).Control.Left, Integer) - CType(_DisplayItems(_FirstBitFieldLabelPos).Control.Left, Integer)) + LabelWidth - 2, CType(_DisplayItems(_FirstBitFieldLabelPos).Control.Height, Integer) - 2)
            lblBitFieldLabel.BringToFront()
            lblBitFieldLabel.Visible = True
        Else
            lblBitFieldLabel.Visible = False
        End If

        ' LabelPosX now holds the left edge of list item 0, the rightmost cell, so this is the
        ' right edge of the row (289 in the example above).
        _DisplayWidth = LabelPosX + LabelWidth

        ResumeLayout()
    End Sub

    'If this control is resized fix it
    Private Sub BitEntry_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Only a change in Width triggers a new layout.
        If Me.Width <> _DisplayWidth Then Redraw()
    End Sub

    'Sets a new MSB bit position - returns new position
    Private Function SetMSBPos(ByVal NewPos As Integer, Optional ByVal IgnoreLSB As Boolean = False) As Integer
        ' Returns 0 when the move is refused and the new position otherwise. The MSB must stay
        ' within the editable range and below any sign bit.
        Dim NewMSB As DisplayItem
        Dim OldMSB As DisplayItem

        'Check that new MSB requested is allowed else ignore it
        If NewPos < _MinEditableBitPos Or NewPos > _MaxEditableBitPos Then Return (0) 'min to max range
        If (NewPos >= _Sign) And (_Sign <> 0) Then Return (0) 'SIGN stops you moving the MSB TOO far

        Dim Result As Integer

        'Append LSB so keeps up with MSB (unless ignoring LSB when moving MSB)
        If Not IgnoreLSB Then
            'Move LSB out of the way of the MSB, if fixed data length is set then move
            'the MSB too
            If _FixedDataLength Then
                ' With fixed length, the LSB is moved first by the same distance, with True so
                ' SetLSBPos does not call back here. From MSB 20 and LSB 15, a move to 25 sends
                ' LSB to 20, and the field keeps its length of 6.
                If NewPos - (_MSB - _LSB) < _MinEditableBitPos Then Return (0) 'LSB would fall below the range
                Result = SetLSBPos(NewPos - (_MSB - _LSB), True)
                If Result = 0 Then Return (0) 'LSB stops you moving the MSB TOO far    
            End If

            ' Without fixed length, the LSB only moves when the MSB passes below it, leaving a
            ' one-bit field at NewPos.
            If NewPos < _LSB Then SetLSBPos(NewPos, True)
        End If

        OldMSB = _DisplayItems.Bit(_MSB)
        NewMSB = _DisplayItems.Bit(NewPos)

        'Set display to reflect new MSB position
        If _MSB = _LSB Then
            ' When both ends shared the old cell, that cell stays as the LSB. Otherwise ARINC 429
            ' bits 30 and 31 revert to SSM and any other bit to UNKNOWN; FillData then refills the
            ' cells between the ends.
            OldMSB.BitType = DisplayItem.BIT_TYPE.LSB
        ElseIf (OldMSB.BitPos = 30 Or OldMSB.BitPos = 31) And (_EntryType = BitEntryType.ARINC429 Or _EntryType = BitEntryType.ARINC429_SDI) Then
            OldMSB.BitType = DisplayItem.BIT_TYPE.SSM
        Else
            OldMSB.BitType = DisplayItem.BIT_TYPE.UNKNOWN
        End If
        NewMSB.BitType = DisplayItem.BIT_TYPE.MSB

        _MSB = NewPos

        ' MSBChanged is raised before FillData recolours the cells between the ends and raises
        ' DataLengthChanged.
        RaiseEvent MSBChanged(_MSB)

        FillData()

        Return (NewPos)
    End Function

    'Sets a new LSB bit position - returns new position
    Private Function SetLSBPos(ByVal NewPos As Integer, Optional ByVal IgnoreMSB As Boolean = False) As Integer
        ' Returns the new position on success. It returns 0 when the sign or a fixed-length MSB
        ' move refuses the request, and 1 when NewPos lies outside the editable range, the value
        ' the DataLength setter tests for.
        Dim NewLSB As DisplayItem
        Dim OldLSB As DisplayItem

        'Check that new LSB requested is allowed else ignore it
        If NewPos < _MinEditableBitPos Or NewPos > _MaxEditableBitPos Then Return (1) 'min to max range
        If NewPos >= _Sign And _Sign <> 0 Then Return (0) 'SIGN stops you moving the LSB TOO far

        Dim Result As Integer

        'Append MSB so keeps up with LSB (unless ignoring MSB when moving LSB)
        If Not IgnoreMSB Then
            'Move MSB out of the way of the LSB, if fixed data length is set then move
            'the LSB too
            If _FixedDataLength Then
                ' With fixed length, the MSB is moved first by the field's span, with True so
                ' SetMSBPos does not call back here. From MSB 20 and LSB 15, a move to 10 first
                ' puts MSB on 15. That cell is now the MSB, so it is not recoloured below, and
                ' bits 11 to 14 become DATA.
                Result = SetMSBPos(NewPos + (_MSB - _LSB), True)
                If Result = 0 Then Return (0) 'MSB stops you moving the LSB TOO far
            End If

            ' Without fixed length, the MSB only moves up when the LSB passes above it.
            If NewPos > _MSB Then SetMSBPos(NewPos, True)
        End If

        OldLSB = _DisplayItems.Bit(_LSB)
        NewLSB = _DisplayItems.Bit(NewPos)

        'Set display to reflect new LSB position
        If OldLSB.BitType <> DisplayItem.BIT_TYPE.MSB Then
            ' The old cell is recoloured only if it is not also the MSB, which is the case
            ' whenever the field was one bit wide.
            If (OldLSB.BitPos = 30 Or OldLSB.BitPos = 31) And (_EntryType = BitEntryType.ARINC429 Or _EntryType = BitEntryType.ARINC429_SDI) Then
                OldLSB.BitType = DisplayItem.BIT_TYPE.SSM
            Else
                OldLSB.BitType = DisplayItem.BIT_TYPE.UNKNOWN
            End If
        End If
        ' On a one-bit field, the shared cell keeps the MSB role and colour.
        If NewPos <> _MSB Then NewLSB.BitType = DisplayItem.BIT_TYPE.LSB

        _LSB = NewPos

        RaiseEvent LSBChanged(_LSB)

        FillData()

        Return (NewPos)
    End Function

    Private Sub FillData()
        Dim n As Integer

        ' DATA cells are cleared to UNKNOWN, or SSM for ARINC 429 bits 30 and 31, before
        ' refilling, so a shrinking field leaves no stale data cells. DataLengthChanged is raised
        ' on every MSB or LSB move, even when the length is unchanged.
        _DisplayItems.ClearDataBits()
        If _EntryType = BitEntryType.ARINC429 Or _EntryType = BitEntryType.ARINC429_SDI Then
            For n = 30 To 31
                If _DisplayItems.Bit(n).BitType = DisplayItem.BIT_TYPE.UNKNOWN Then _DisplayItems.Bit(n).BitType = DisplayItem.BIT_TYPE.SSM
            Next
        End If

        'fill data between LSB and MSB with DATA
        If _MSB <> _LSB Then
            ' LSB 15 and MSB 20 make bits 16 to 19 DATA; a one-bit field gets none.
            For n = _LSB + 1 To _MSB - 1
                _DisplayItems.Bit(n).BitType = DisplayItem.BIT_TYPE.DATA
            Next
        End If

        RaiseEvent DataLengthChanged(DataLength)
    End Sub

    'Sets new SIGN position - returns new position
    Private Function SetSIGNPos(ByVal NewPos As Integer) As Integer
        ' Returns 0 both after clearing and when a request is refused, so the result alone does
        ' not tell the two apart.
        Dim NewSIGN As DisplayItem
        Dim OldSIGN As DisplayItem

        'Check if clearing the sign
        If NewPos = 0 Then
            ' No cell sits at position 0, so with no sign set Bit returns Nothing and only _Sign
            ' and the event are updated.
            OldSIGN = _DisplayItems.Bit(_Sign)
            If Not OldSIGN Is Nothing Then
                If (OldSIGN.BitPos = 30 Or OldSIGN.BitPos = 31) And (_EntryType = BitEntryType.ARINC429 Or _EntryType = BitEntryType.ARINC429_SDI) Then
                    OldSIGN.BitType = DisplayItem.BIT_TYPE.SSM
                Else
                    OldSIGN.BitType = DisplayItem.BIT_TYPE.UNKNOWN
                End If
            End If
            _Sign = 0
            RaiseEvent SIGNChanged(_Sign)
            Return (0)
        End If

        'Check that new SIGN requested is allowed else ignore it
        If NewPos < _MinEditableBitPos Or NewPos > _MaxEditableBitPos Then Return (0) 'min to max range
        ' The sign has to sit strictly above the MSB; with MSB 20, the lowest accepted sign is 21.
        If NewPos <= _MSB Then Return (0) 'MSB stops you moving the SIGN TOO far

        OldSIGN = _DisplayItems.Bit(_Sign)
        NewSIGN = _DisplayItems.Bit(NewPos)

        'Set display to reflect new SIGN position
        If Not (OldSIGN Is Nothing) Then
            ' The previous sign cell reverts to SSM for ARINC 429 bits 30 and 31, and to UNKNOWN
            ' otherwise. No FillData is needed, because the sign never lies inside the field.
            If (OldSIGN.BitPos = 30 Or OldSIGN.BitPos = 31) And (_EntryType = BitEntryType.ARINC429 Or _EntryType = BitEntryType.ARINC429_SDI) Then
                OldSIGN.BitType = DisplayItem.BIT_TYPE.SSM
            Else
                OldSIGN.BitType = DisplayItem.BIT_TYPE.UNKNOWN
            End If
        End If
        NewSIGN.BitType = DisplayItem.BIT_TYPE.SIGN

        _Sign = NewPos

        RaiseEvent SIGNChanged(_Sign)

        Return (NewPos)
    End Function
#End Region

#Region "Events"
    ''' <summary>
    ''' MSBChanged and LSBChanged carry the new bit position. SIGNChanged carries 0 when the sign is
    ''' cleared, and DataLengthChanged carries MSB - LSB + 1, raised from FillData after every MSB
    ''' or LSB move.
    ''' </summary>
    Public Event MSBChanged(ByVal Pos As Integer)
    Public Event LSBChanged(ByVal Pos As Integer)
    Public Event SIGNChanged(ByVal Pos As Integer)
    Public Event DataLengthChanged(ByVal Length As Integer)
#End Region

    'Drag and drop
    '=============

    Private Sub Label_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Only marker cells start a drag, with the BIT_TYPE as a number string as the payload,
        ' which Label_DragEnter parses back. DoDragDrop runs until the drag ends, and meanwhile
        ' _Dragging tells GiveFeedback to use the custom cursor.
        If Not _ReadOnly Then
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                If Not _Dragging Then
                    ToolTip.Active = False
                    _Dragging = True

                    ' sender is late-bound; its Tag holds the bit position set in Redraw.
                    Select Case _DisplayItems.Bit(sender.tag).BitType
                        Case DisplayItem.BIT_TYPE.MSB, DisplayItem.BIT_TYPE.LSB, DisplayItem.BIT_TYPE.SIGN
                            DoDragDrop(CStr(_DisplayItems.Bit(sender.tag).BitType), DragDropEffects.Move)
                    End Select
                End If
            End If
        End If
    End Sub

    Private Sub Label_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Not _ReadOnly Then
            ' A plain move over a cell ends any drag state and turns tooltips back on. Marker
            ' cells get a hand cursor to show they can be dragged.
            _Dragging = False
            ToolTip.Active = True
            Select Case _DisplayItems.Bit(sender.tag).BitType
                Case DisplayItem.BIT_TYPE.MSB, DisplayItem.BIT_TYPE.LSB, DisplayItem.BIT_TYPE.SIGN
                    sender.Cursor = Cursors.Hand
                Case Else
                    sender.cursor = Cursors.Default
                    Me.Cursor = Cursors.Default
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The move is applied as the pointer enters each cell, not on drop, so the marker follows the
    ''' drag cell by cell through the normal setters and their rules. A refused move sets the effect
    ''' to None, which makes GiveFeedback fall back to the default cursor.
    ''' </summary>
    Private Sub Label_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If Not _ReadOnly Then
            Dim DispItm As DisplayItem
            Dim Result As Integer
            Dim DragType As Integer

            DispItm = _DisplayItems.Bit(sender.tag)

            If Not DispItm Is Nothing Then
                ' Any payload that is not one of the three marker numbers is ignored.
                If Not Integer.TryParse(CStr(e.Data.GetData("System.String")), DragType) Then Exit Sub
                If DragType <> DisplayItem.BIT_TYPE.MSB And DragType <> DisplayItem.BIT_TYPE.LSB And DragType <> DisplayItem.BIT_TYPE.SIGN Then Exit Sub
                e.Effect = DragDropEffects.Move

                'Check whether drop is valid
                Select Case DragType
                    Case DisplayItem.BIT_TYPE.MSB
                        If DispItm.BitPos <> _MSB Then
                            ' Dragging the MSB onto bit 24 calls SetMSBPos(24); with fixed length
                            ' on, the LSB moves by the same amount.
                            Result = SetMSBPos(DispItm.BitPos)
                            If Result = 0 Then e.Effect = DragDropEffects.None
                        End If
                    Case DisplayItem.BIT_TYPE.LSB
                        If DispItm.BitPos <> _LSB Then
                            Result = SetLSBPos(DispItm.BitPos)
                            If Result = 0 Then e.Effect = DragDropEffects.None
                        End If
                    Case DisplayItem.BIT_TYPE.SIGN
                        If DispItm.BitPos <> _Sign Then
                            Result = SetSIGNPos(DispItm.BitPos)
                            If Result = 0 Then e.Effect = DragDropEffects.None
                        End If
                End Select

                Dim OldCursor As Cursor = _DragCursor
                ' A new cursor naming the marker and the entered bit is built on every enter. It
                ' replaces the shown cursor only if the control was showing the old one, and the
                ' old one is then freed; Cursors.Default is never freed.
                _DragCursor = BuildDragCursor(DragType, DispItm.BitPos)
                If Me.Cursor Is OldCursor Then Me.Cursor = _DragCursor
                If Not OldCursor Is Cursors.Default Then
                    ' The icon handle is a Windows one; Mono has no user32 to free it.
                    If Environment.OSVersion.Platform = PlatformID.Win32NT Then DestroyIcon(OldCursor.Handle)
                    OldCursor.Dispose()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The marker was already moved in Label_DragEnter, so a drop only ends the drag state.
    ''' </summary>
    Private Sub Label_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        '(TAG property holds bit position)
        _Dragging = False
    End Sub

    Private Sub Label_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        'Changes the LSB/MSB if FIXEDDATALENGTH is set.  Otherwise extends existing 
        'MSB/LSB.
        If Not _ReadOnly Then
            ' A click does nothing with fixed length on, or on the MSB or LSB cell itself.
            ' Otherwise a cell below the MSB becomes the LSB and one above it becomes the MSB.
            ' With MSB 20 and LSB 15, clicking 12 extends the field down, 17 shrinks it to 17-20,
            ' and 25 extends it up. Cells outside the editable range are refused by the setters.
            If Not _FixedDataLength And sender.tag <> _LSB And sender.tag <> _MSB Then
                If sender.tag < _MSB Then
                    SetLSBPos(sender.tag)
                Else
                    SetMSBPos(sender.tag)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raised on this control as the drag source. The custom cursor is shown only while a drag is
    ''' active and the current target accepts the move.
    ''' </summary>
    Private Sub BitEntry_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles MyBase.GiveFeedback
        If _Dragging And e.Effect <> DragDropEffects.None Then
            e.UseDefaultCursors = False
            Me.Cursor = _DragCursor
        Else
            Me.Cursor = Cursors.Default
            e.UseDefaultCursors = True
        End If
    End Sub

    ''' <summary>
    ''' Renders the marker name and bit number, such as "MSB: 24", in the marker's cell colours onto
    ''' a bitmap sized to the text and turns it into a cursor.
    ''' </summary>
    Private Function BuildDragCursor(ByVal BitType As DisplayItem.BIT_TYPE, ByVal BitPos As Integer) As Cursor
        ' The 1x1 bitmap only provides a Graphics for measuring the text.
        Dim tempbitmap As New Bitmap(1, 1)
        Dim bitmap As Bitmap
        Dim tempgraphic As Graphics = Graphics.FromImage(tempbitmap)
        Dim drawstring As String
        Dim drawfont As Font
        Dim textsize As SizeF
        Dim textwidth As Integer
        Dim textheight As Integer
        Dim background As Brush
        Dim forecolor As Brush

        Select Case BitType
            Case DisplayItem.BIT_TYPE.MSB
                drawstring = "MSB: " & BitPos
                background = Brushes.DarkBlue
                forecolor = Brushes.White
            Case DisplayItem.BIT_TYPE.LSB
                drawstring = "LSB: " & BitPos
                background = Brushes.LightBlue
                forecolor = Brushes.Black
            Case DisplayItem.BIT_TYPE.SIGN
                drawstring = "SIGN: " & BitPos
                background = Brushes.Purple
                forecolor = Brushes.White
        End Select

        'Create font
        drawfont = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        'Measure string
        textsize = tempgraphic.MeasureString(drawstring, drawfont)
        ' Two pixels of width and four of height are added to the measured text, which is drawn at
        ' (2, 2) inside a one-pixel black border.
        textwidth = CInt(Fix(textsize.Width) + 2)
        textheight = CInt(Fix(textsize.Height) + 4)
        tempgraphic.Dispose()
        tempbitmap.Dispose()

        'Draw on real and show on form
        bitmap = New Bitmap(textwidth, textheight)
        tempgraphic = Graphics.FromImage(bitmap)
        tempgraphic.FillRectangle(background, 0, 0, textwidth, textheight)
        Dim borderpen As New Pen(Color.Black)
        tempgraphic.DrawRectangle(borderpen, 0, 0, textwidth - 1, textheight - 1)
        tempgraphic.DrawString(drawstring, drawfont, forecolor, 2, 2)

        ' The bitmap and drawing objects are disposed once the icon handle exists; the handle is
        ' released later by DestroyIcon in Label_DragEnter.
        Dim cursor As New Cursor(bitmap.GetHicon)
        tempgraphic.Dispose()
        borderpen.Dispose()
        drawfont.Dispose()
        bitmap.Dispose()

        Return (cursor)
    End Function

    ''' <summary>
    ''' List of DisplayItem cells in display order, searchable by list index or by bit position.
    ''' </summary>
    Private Class DisplayItems
        Inherits CollectionBase

        Default Public ReadOnly Property Item(ByVal Index As Integer) As DisplayItem
            Get
                Return (CType(List.Item(Index), DisplayItem))
            End Get
        End Property

        ''' <summary>
        ''' Linear search returning the first cell with that bit position, or Nothing when none has
        ''' it; a position of -1 matches the first non-bit cell.
        ''' </summary>
        Public ReadOnly Property Bit(ByVal BitPos As Integer) As DisplayItem
            Get
                Dim n As Integer

                For n = 0 To List.Count - 1
                    If List(n).BitPos = BitPos Then Return (CType(List(n), DisplayItem))
                Next
                Return (Nothing)
            End Get
        End Property

        Public Overloads Sub Add(ByVal Type As DisplayItem.ITEM_TYPE, _
                                 ByVal BitType As DisplayItem.BIT_TYPE, _
                                 Optional ByVal BitPos As Integer = -1)
            List.Add(New DisplayItem(Type, BitType, BitPos))
        End Sub

        ''' <summary>
        ''' Only DATA cells are reset; MSB, LSB, SIGN and fixed roles are left for the callers to
        ''' handle.
        ''' </summary>
        Public Sub ClearDataBits()
            Dim n As Integer

            For n = 0 To List.Count - 1
                If List(n).BitType = DisplayItem.BIT_TYPE.DATA Then List(n).BitType = DisplayItem.BIT_TYPE.UNKNOWN
            Next
        End Sub
    End Class

    ''' <summary>
    ''' One cell of the row: its kind, its role in the word, its Label, its bit position and whether
    ''' another field uses it. Setting BitType updates the Label's colour, tooltip and text.
    ''' </summary>
    Private Class DisplayItem
        Public Enum ITEM_TYPE
            NONBIT = 0
            BIT
            GAP
        End Enum

        Public Enum BIT_TYPE
            UNKNOWN = 0
            LABEL
            SDI
            DATA
            SSM
            PARITY
            MSB
            SIGN
            SYNC
            LSB
        End Enum

        Private _Type As ITEM_TYPE
        Private _BitType As BIT_TYPE
        Private _Control As Label
        Private _BitPos As Integer
        Private _Used As Boolean

        ReadOnly Property Type() As ITEM_TYPE
            Get
                Type = _Type
            End Get
        End Property

        ReadOnly Property BitPos() As Integer
            Get
                BitPos = _BitPos
            End Get
        End Property

        Property BitType() As BIT_TYPE
            Get
                BitType = _BitType
            End Get
            Set(ByVal Value As BIT_TYPE)
                _BitType = Value

                If _Type = ITEM_TYPE.BIT Then
                    ' AllowDrop is only ever switched on here, never off, so a bit cell that has
                    ' once been UNKNOWN, SSM or MSB stays a drop target. LABEL, SDI and PARITY cells
                    ' never become one, so markers cannot be dragged onto them.
                    If (_BitType = BIT_TYPE.UNKNOWN Or _BitType = BIT_TYPE.SSM Or _BitType = BIT_TYPE.MSB) Then _Control.AllowDrop = True
                    ' ToolTip is the Shared field of BitEntry, one instance for all BitEntry
                    ' controls, made by the first InitializeComponent.
                    ToolTip.SetToolTip(_Control, _BitPos & ": " & GetBitTypeText(_BitType))
                Else
                    ' Non-bit cells such as parity and sync show only their role in the tooltip.
                    ToolTip.SetToolTip(_Control, GetBitTypeText(_BitType))
                End If
                ' Marker cells show their bit number, so an MSB at 24 reads 24; all other cells
                ' are blank.
                _Control.BackColor = GetBitTypeColor(_BitType)
                If _BitType = BIT_TYPE.MSB Or _BitType = BIT_TYPE.LSB Or _BitType = BIT_TYPE.SIGN Then
                    _Control.Text = _BitPos
                Else
                    _Control.Text = ""
                End If
            End Set
        End Property

        Property Control() As Label
            Get
                Control = _Control
            End Get
            Set(ByVal Value As Label)
                _Control = Value
            End Set
        End Property

        Property Used() As Boolean
            Get
                Used = _Used
            End Get
            Set(ByVal Value As Boolean)
                SetBitUsed(Value)
            End Set
        End Property

        Public Sub New(ByVal pType As ITEM_TYPE, ByVal pBitType As BIT_TYPE, Optional ByVal pBitPos As Integer = -1)
            ' _Type is tested before it is assigned, so it still holds NONBIT here and every item,
            ' GAP included, gets a Label. The Label must exist before the BitType assignment
            ' below, whose setter writes to it.
            If _Type = ITEM_TYPE.GAP Then _Control = Nothing Else _Control = New Label

            _Type = pType
            _BitPos = pBitPos
            ' Assigning through the property rather than the field applies the colour, tooltip and
            ' text at once.
            BitType = pBitType
        End Sub

        ''' <summary>
        ''' Removing the Paint handler before adding it stops repeated Used = True from attaching it
        ''' twice. Refresh makes the hatching appear or vanish at once, and the tooltip gains or
        ''' loses "(Used)".
        ''' </summary>
        Private Function SetBitUsed(ByVal Used As Boolean)
            Dim sTip As String

            _Used = Used
            If Used Then
                RemoveHandler _Control.Paint, AddressOf BitPaint
                AddHandler _Control.Paint, AddressOf BitPaint
                If _Type = ITEM_TYPE.BIT Then
                    sTip = _BitPos & ": " & GetBitTypeText(_BitType) & " (Used)"
                Else
                    sTip = GetBitTypeText(_BitType) & " (Used)"
                End If
            Else
                RemoveHandler _Control.Paint, AddressOf BitPaint
                If _Type = ITEM_TYPE.BIT Then
                    sTip = _BitPos & ": " & GetBitTypeText(_BitType)
                Else
                    sTip = GetBitTypeText(_BitType)
                End If
            End If

            _Control.Refresh()
            ToolTip.SetToolTip(_Control, sTip)
        End Function

        ''' <summary>
        ''' Hatches a used cell with one-pixel gray dashes on every other row, drawn over its
        ''' background; a 20-pixel-high cell gets lines at y = 0, 2, ... 20.
        ''' </summary>
        Private Sub BitPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
            Dim gr As Graphics = e.Graphics
            Dim p As New Pen(Color.Gray, 1)
            Dim dashValues(1) As Single
            Dim y As Long

            dashValues(0) = 1
            dashValues(1) = 1
            p.DashPattern = dashValues

            For y = 0 To sender.Height Step 2
                gr.DrawLine(p, CSng(0), CSng(y), CSng(sender.Width), CSng(y))
            Next

            p.Dispose()
        End Sub

        ''' <summary>
        ''' Role names for the tooltips built by the BitType setter and SetBitUsed.
        ''' </summary>
        Private Function GetBitTypeText(ByVal BitType As BIT_TYPE) As String
            Select Case BitType
                Case BIT_TYPE.DATA : Return "Data"
                Case BIT_TYPE.LABEL : Return "Label"
                Case BIT_TYPE.LSB : Return "LSB"
                Case BIT_TYPE.MSB : Return "MSB"
                Case BIT_TYPE.PARITY : Return "Parity"
                Case BIT_TYPE.SDI : Return "SDI"
                Case BIT_TYPE.SIGN : Return "SIGN"
                Case BIT_TYPE.SSM : Return "SSM"
                Case BIT_TYPE.SYNC : Return "SYNC"
                Case BIT_TYPE.UNKNOWN : Return "Unknown"
            End Select
        End Function

        ''' <summary>
        ''' Cell colours per role. The MSB, LSB and SIGN colours match the brushes BuildDragCursor
        ''' uses, and LABEL and SYNC match the red overlay.
        ''' </summary>
        Private Function GetBitTypeColor(ByVal BitType As BIT_TYPE) As Color
            Select Case BitType
                Case BIT_TYPE.DATA : Return (Color.Blue)
                Case BIT_TYPE.LABEL : Return (Color.Red)
                Case BIT_TYPE.LSB : Return (Color.LightBlue)
                Case BIT_TYPE.MSB : Return (Color.DarkBlue)
                Case BIT_TYPE.PARITY : Return (Color.Yellow)
                Case BIT_TYPE.SDI : Return (Color.Green)
                Case BIT_TYPE.SIGN : Return (Color.Purple)
                Case BIT_TYPE.SSM : Return (Color.CornflowerBlue)
                Case BIT_TYPE.SYNC : Return (Color.Red)
                Case BIT_TYPE.UNKNOWN : Return (Color.White)
            End Select
        End Function
    End Class

End Class

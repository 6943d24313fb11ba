Imports Zeus_UI_Comp.Properties

Public Class ControlTests

    ''' <summary>The cell a user clicks for that bit.</summary>
    Private Function Cell(ByVal B As BitEntry, ByVal Bit As Integer) As Label
        ' Bit cells are Labels whose Tag holds the bit number, so Equals compares the boxed Tag
        ' with Bit.
        Return B.Controls.OfType(Of Label)().First(Function(L) Equals(L.Tag, Bit))
    End Function

    <Fact>
    Public Sub BitEntryMovesMsbLsbAndSignInAnArinc429Word()
        Using B As New BitEntry()
            Dim Lengths As New List(Of Integer)
            AddHandler B.DataLengthChanged, Sub(L) Lengths.Add(L)
            B.MSB = 20
            ' Clicking a bit below the MSB makes it the LSB: bits 20 down to 13 are 8 bits.
            Raise(Cell(B, 13), "OnClick", EventArgs.Empty)
            Assert.Equal({20, 13, 8}, {B.MSB, B.LSB, B.DataLength})
            ' Clicking a bit above the MSB moves the MSB and keeps the LSB: 25 down to 13 is 13
            ' bits.
            Raise(Cell(B, 25), "OnClick", EventArgs.Empty)
            Assert.Equal({25, 13, 13}, {B.MSB, B.LSB, B.DataLength})
            Raise(Cell(B, 13), "OnDragEnter", New DragEventArgs(New DataObject("text"), 0, 0, 0, DragDropEffects.All, DragDropEffects.None))
            B.SIGN = 29
            ' With the sign at bit 29 the MSB cannot move there, and the sign cannot move inside
            ' the field 13 to 25, so both are expected to stay as they were.
            B.MSB = 29
            B.SIGN = 20
            Assert.Equal({25, 29}, {B.MSB, B.SIGN})
            ' Past the editable bits the field grows down from the MSB to the label.
            B.DataLength = 30
            ' The LSB stops at bit 9, giving 25 - 9 + 1 = 17 bits, and the event reports the
            ' clamped 17 rather than the 30 asked for.
            Assert.Equal({9, 17}, {B.LSB, B.DataLength})
            Assert.Equal(17, Lengths.Last())
        End Using
    End Sub

    <Fact>
    Public Sub BitEntryKeepsAMilStd1553FieldWithinSixteenBits()
        Using B As New BitEntry(BitEntry.BitEntryType.MILSTD1553)
            ' A 1553 field starts as the single bit 16.
            Assert.Equal({16, 16}, {B.MSB, B.LSB})
            B.DataLength = 16
            Assert.Equal({16, 1, 16}, {B.MSB, B.LSB, B.DataLength})
            ' 17 is past the 16-bit word, so the MSB stays 16.
            B.MSB = 17
            B.FixedDataLength = True
            ' With the length fixed at 16, an LSB of 5 would need an MSB of 20, so the LSB stays
            ' 1.
            B.LSB = 5
            Assert.Equal({16, 1}, {B.MSB, B.LSB})
            B.FixedDataLength = False
            B.MSB = 8
            ' Once the length is no longer fixed, lowering the MSB keeps the LSB at 1 and shortens
            ' the field to 8 bits.
            Assert.Equal({8, 1, 8}, {B.MSB, B.LSB, B.DataLength})
        End Using
    End Sub

    <Fact>
    Public Sub BitEntryReportsOverlapWithUsedBits()
        Using B As New BitEntry()
            B.MSB = 20 : B.LSB = 13
            ' Used bits are given as a start bit and a count running down: 28 and 8 mark bits 28
            ' to 21, just above the field 20 to 13.
            B.SetUsedBits(True, 28, 8)
            Assert.False(B.Overlapped)
            ' The first bit below the lowest used bit, 21, is 20.
            Assert.Equal(20, B.GetFirstUnusedBitAfterLastUsedBit())
            ' Bits 14 and 13 lie inside the field, so it now overlaps.
            B.SetUsedBits(True, 14, 2)
            Assert.True(B.Overlapped)
            B.ClearUsedBits()
            Assert.False(B.Overlapped)
            B.LSB = 20 : B.SetUsedBits(True, 12, 2)
            ' From MSB 20 the field grows down until it meets used bit 12, so it ends at 13.
            B.FillDataLengthFromMSB()
            Assert.Equal(13, B.LSB)
        End Using
    End Sub

    <Fact>
    Public Sub ExDataGridRaisesEnterAndDeletePressed()
        Using F As New Form(), G As New Ex_DataGrid()
            F.Controls.Add(G) : F.Show()
            Dim Pressed As New List(Of String)
            AddHandler G.EnterPressed, Sub() Pressed.Add("Enter")
            AddHandler G.DeletePressed, Sub() Pressed.Add("Delete")
            ' Each key goes in as the message loop hands a WM_KEYDOWN to the focused grid.
            For Each K In {Keys.Enter, Keys.Delete, Keys.A}
                ' &H100 is WM_KEYDOWN, and the key code goes in wParam.
                G.PreProcessMessage(Message.Create(G.Handle, &H100, New IntPtr(K), IntPtr.Zero))
            Next
            ' Enter and Delete each raise their event, while A raises neither.
            Assert.Equal({"Enter", "Delete"}, Pressed)
        End Using
    End Sub

    <Fact>
    Public Sub GlobalRefusesKeysAndValuesOutOfRange()
        Assert.True(LimitEntry("", "-"c, True, True))
        ' A minus sign on empty text gets True with the last flag set and False without it.
        Assert.False(LimitEntry("", "-"c, True, False))
        Assert.True(LimitEntry("1", "-"c, True, False))
        Assert.True(LimitEntry("1.5", "."c, False, True))
        Assert.True(LimitEntry("1", "."c, True, True))
        Assert.True(LimitEntry("1", "x"c, False, False))
        ' Backspace (ChrW(8)) gets False even with both flags set.
        Assert.False(LimitEntry("1", ChrW(8), True, True))
        Using Box As New TextBox With {.Text = "11"}
            ' 11 is above the range 0 to 10, so True is expected along with exactly one Invalid
            ' Value box.
            Dim Said = Answering(Sub() Assert.True(NotWithinRange(Box, "this channel count", 0, 10, 0)))
            Assert.Equal("Invalid Value: OK", Said.Single())
            Box.Text = ""
            ' Empty text is not refused: it gets False, and the box is filled with the default 3.
            Assert.False(NotWithinRange(Box, "this channel count", 0, 10, 3))
            Assert.Equal("3", Box.Text)
            Box.Text = "-"
            ' A lone minus sign is refused, with one box.
            Assert.Single(Answering(Sub() Assert.True(NotWithinRange(Box, "this channel count", 0, 10, 3))))
        End Using
    End Sub

End Class

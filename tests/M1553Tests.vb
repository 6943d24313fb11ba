Imports Zeus_Hardware.M1553
Imports Zeus_Hardware.Data
Imports M = Zeus_UI_Comp.Properties.M1553
Imports EDIT = Zeus_UI_Comp.Properties.Base.EDIT_MODE

''' <summary>
''' Each test edits through a properties form and closes it with OK. It then saves and reopens the
''' package with Reopen, so the assertions read what the file kept rather than the objects in
''' memory.
''' </summary>
Public Class M1553Tests

    ''' <summary>
    ''' One path is shared by every test and overwritten each time Reopen saves.
    ''' </summary>
    Private ReadOnly File As String = IO.Path.Combine(IO.Path.GetTempPath(), "M1553Tests.zpa")

    ''' <summary>A package with one channel; RT 5 has emulator set 1, active.</summary>
    Private Function NewChannel(ByVal H As HW) As Zeus_Hardware.M1553.Channel
        ' Several tests rely on RT 5 having exactly this one set, at index 0, and on that set
        ' being active.
        H.Package.[New]("Test")
        Dim C As Zeus_Hardware.M1553.Channel = H.M1553_Channels.Add("", False)
        C.RTs(5).Sets.Add("Set 1")
        C.RTs(5).MakeActiveSet(1)
        Return C
    End Function

    ''' <summary>Saves the package and opens it in a new HW: the reopened channel.</summary>
    Private Function Reopen(ByVal H As HW) As Zeus_Hardware.M1553.Channel
        ' A nonzero result from Open fails the test before any reopened field is read.
        H.Package.Save(File)
        Dim Again As New HW()
        Assert.Equal(0, Again.Package.Open(File, False))
        Return Again.M1553_Channels(0)
    End Function

    Private Shared Sub Ok(ByVal F As Zeus_UI_Comp.Properties.Base)
        F.btnOK.PerformClick()
    End Sub

    <Fact>
    Public Sub ChannelSavesBusControlRTEmulationResponseTimeAndPolicy()
        Dim H As New HW()
        Using F As New M.Channel(EDIT.EDIT, NewChannel(H))
            F.Show()
            ' Both roles are ticked, the response time is set to 10, and two of the five error
            ' policies are ticked.
            F.chkBusController.Checked = True : F.chkRTEmulator.Checked = True
            F.txtRTResponseTime.Text = "10"
            F.chkParityError.Checked = True : F.chkMissingStatusResponse.Checked = True
            Ok(F)
        End Using
        Using F As New M.Channel(EDIT.EDIT, Reopen(H))
            F.Show()
            Assert.True(F.chkBusController.Checked And F.chkRTEmulator.Checked)
            Assert.Equal("10", F.txtRTResponseTime.Text)
            ' The order is parity, Manchester, missing status, message error bit, then status not
            ' clear. Only the two ticked policies come back set.
            Assert.Equal({True, False, True, False, False}, {F.chkParityError.Checked, F.chkManchesterError.Checked, F.chkMissingStatusResponse.Checked, F.chkMsgErrorBitSet.Checked, F.chkStatusRespNotClear.Checked})
        End Using
    End Sub

    <Fact>
    Public Sub RTSavesNameAndEmulation()
        Dim H As New HW()
        Using F As New M.RT(EDIT.EDIT, NewChannel(H).RTs(5))
            F.Show()
            F.txtName.Text = "FCC"
            F.chkEmulated.Checked = True : F.optA.Checked = True : F.chkStatus8.Checked = True
            Ok(F)
        End Using
        Using F As New M.RT(EDIT.EDIT, Reopen(H).RTs(5))
            F.Show()
            ' The number label shows RT 5 as two digits.
            Assert.Equal({"FCC", "05"}, {F.txtName.Text, F.lblNumber.Text})
            Assert.True(F.chkEmulated.Checked And F.optA.Checked And F.chkStatus8.Checked)
            ' Status bit 9 stays clear, so only the ticked status bit was stored.
            Assert.False(F.chkStatus9.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub RTSetIsMadeActiveAndCannotBeUnticked()
        Dim H As New HW()
        Dim R As Zeus_Hardware.M1553.RT = NewChannel(H).RTs(5)
        ' A new set starts inactive. Ticking Active and pressing OK makes it the RT's active set
        ' in place of Set 1.
        Using F As New M.RTSet(EDIT.EDIT, R.Sets.Add("Second"))
            F.Show()
            Assert.Equal("RT Emulator Set Properties (Edit)", F.Text)
            Assert.False(F.chkActive.Checked)
            F.chkActive.Checked = True
            Ok(F)
        End Using
        Dim Again As Zeus_Hardware.M1553.RT = Reopen(H).RTs(5)
        Assert.Equal("Second", Again.ActiveSet.Name)
        Using F As New M.RTSet(EDIT.EDIT, Again.ActiveSet)
            F.Show()
            ' On the active set, the untick is refused with a box and the tick is put back, so the
            ' RT always keeps an active set.
            Dim Seen = Answering(Sub() F.chkActive.Checked = False)
            Assert.True(F.chkActive.Checked)
            Assert.Equal("Cannot change Active Set: OK", Seen.Single())
        End Using
    End Sub

    <Fact>
    Public Sub RTMessageDataReencodesATypedValueAndRedecodesTheOthers()
        Dim H As New HW()
        Dim R As Zeus_Hardware.M1553.RT = NewChannel(H).RTs(5)
        ' Both items lie over the same bits from 16 down. High is the top 8 bits, unsigned, with
        ' LSB weight 128 / 2^7 = 1. Word is all 16 bits, shown in hex.
        With R.TxMessages(3).DataItems.Add()
            .Name = "High" : .ConversionType = Zeus_Hardware.CONVERSION_TYPE.UNSIGNED_BINARY : .MSBPos = 16 : .Length = 8 : .MSBWeight = 128 : .Precision = 0
        End With
        With R.TxMessages(3).DataItems.Add()
            .Name = "Word" : .ConversionType = Zeus_Hardware.CONVERSION_TYPE.HEX : .MSBPos = 16 : .Length = 16
        End With
        Using F As New M.RTMessageData(EDIT.EDIT, R.Sets(0).Messages(3))
            F.Show() : Application.DoEvents()
            Assert.True(F.optDataItems.Checked)
            Dim Rows() As DataRow = DirectCast(F.grdTransmitValues.DataSource, DataView).Table.Select()
            Assert.Equal({"0", "0000"}, {Rows(0)("Value"), Rows(1)("Value")})
            ' The current cell is placed at row 0, column 3 before the value changes, and
            ' Validating then re-encodes the edit.
            F.grdTransmitValues.CurrentCell = New DataGridCell(0, 3)
            ' Worked example: 171 is 0xAB, so encoding High puts AB in the top byte. Word, decoded
            ' again from the same bits, then reads AB00.
            Rows(0)("Value") = "171"
            Raise(F.grdTransmitValues, "OnValidating", New ComponentModel.CancelEventArgs())
            Rows = DirectCast(F.grdTransmitValues.DataSource, DataView).Table.Select()
            Assert.Equal({"171", "AB00"}, {Rows(0)("Value"), Rows(1)("Value")})
            ' Typing AB12 into Word sets all 16 bits, which the reopened data word 0 shows as
            ' 0xAB12.
            TypeInRow(F.grdTransmitValues, 1, "AB12")
            Ok(F)
        End Using
        Using F As New M.RTMessageData(EDIT.EDIT, R.Sets(0).Messages(0))
            F.Show() : Application.DoEvents()
            ' On message 0, the mode code list appears, and index 1 is mode code 19.
            F.cboModeCode.SelectedIndex = 1
            Assert.Equal("19 TRANSMIT BIT WORD", F.cboModeCode.Text)
            ' The final assertion shows that the value typed into row 0 is stored in data word 1.
            TypeInRow(F.grdTransmitValues, 0, "1234")
            F.grdTransmitValues.CurrentCell = New DataGridCell(0, 3)
            ' With the current cell on row 0, column 3, the drop-down button is shown.
            Assert.True(F.btnDropDown.Visible)
            Ok(F)
        End Using
        Dim Again As RTEmulator.DataWord = Reopen(H).RTs(5).Sets(0).Messages(3).DataWords(0)
        Assert.Equal(&HAB12US, Again.Raw)
        Assert.Equal(2, Again.Message.RT.TxMessages(3).DataItems.Count)
        Assert.Equal(&H1234US, Again.Message.RT.Sets(0).Messages(0).DataWords(1).Raw)
    End Sub

    <Fact>
    Public Sub DataItemNewSignedAndDoubleWordItemsShowTheirRangeAndWarnOfOverlap()
        Dim H As New HW()
        Dim Msg As BaseMessage = NewChannel(H).RTs(5).RxMessages(3)
        Using F As New M.DataItem(EDIT.NEW, Msg.DataItems.Add())
            F.Show()
            ' Worked example: word 2, length 12 and MSB weight 1024 give an LSB of 1024 / 2^11 =
            ' 0.5. The minimum is -2 × 1024 = -2048 and the maximum is 2048 - 0.5 = 2047.5.
            F.cboWordIndex.SelectedIndex = 2
            F.cboConversionType.SelectedIndex = 0
            ' The length text takes effect only after its Validating event, raised here as a focus
            ' change would raise it.
            F.txtLength.Text = "12" : Raise(F.txtLength, "OnValidating", New ComponentModel.CancelEventArgs())
            F.txtWeight.Text = "1024"
            Assert.Equal({"-2048.00", "2047.50", "0.5"}, {F.lblMinimum.Text, F.lblMaximum.Text, F.lblLSBWeight.Text})
            Ok(F)
        End Using
        Using F As New M.DataItem(EDIT.NEW, Msg.DataItems.Add(), WordIndex:=3)
            F.Show()
            ' A double-word item of 32 bits from MSB 32 has a range of 0 to 2^32 - 1 = 4294967295.
            ' The maximum is read from the label's tooltip.
            F.cboConversionType.SelectedIndex = 7
            F.chkDouble.Checked = True
            F.txtMSBPos.Text = "32" : Raise(F.txtMSBPos, "OnValidating", New ComponentModel.CancelEventArgs())
            F.txtLength.Text = "32" : Raise(F.txtLength, "OnValidating", New ComponentModel.CancelEventArgs())
            Assert.Equal({"0", "4294967295"}, {F.lblMinimum.Text, F.ttpProperties.GetToolTip(F.lblMaximum)})
            ' No overlap: Mono's close also validates the unused sign box, hence a box to answer.
            Assert.DoesNotContain("Overlapped Data Item: Yes No", Answering(Sub() Raise(F.btnOK, "OnClick", EventArgs.Empty)))
        End Using
        Using F As New M.DataItem(EDIT.NEW, Msg.DataItems.Add(), WordIndex:=2)
            F.Show()
            F.cboConversionType.SelectedIndex = 2
            ' An MSB at bit 10 of word 2 falls inside the first item's bits 15 to 4, so OK asks
            ' about the overlap.
            F.txtMSBPos.Text = "10" : Raise(F.txtMSBPos, "OnValidating", New ComponentModel.CancelEventArgs())
            ' Clicked, as the mouse does: only the field left is validated.
            Assert.Equal("Overlapped Data Item: Yes No", Answering(Sub() Raise(F.btnOK, "OnClick", EventArgs.Empty))(0))
        End Using
        ' The type is changed in memory and the item is opened in edit mode, and the overlap
        ' question still appears.
        Msg.DataItems(2).ConversionType = Zeus_Hardware.CONVERSION_TYPE.SIGNED_BCD
        Using F As New M.DataItem(EDIT.EDIT, Msg.DataItems(2))
            F.Show()
            Assert.Equal("Overlapped Data Item: Yes No", Answering(Sub() Raise(F.btnOK, "OnClick", EventArgs.Empty))(0))
        End Using
        Dim Items As DataItemCollection = Reopen(H).RTs(5).RxMessages(3).DataItems
        ' The first item reopens with word 2, MSB 15, length 12 and sign bit 16, and its weight of
        ' 1024 is kept.
        Assert.Equal({2, 15, 12, 16}, {Items(0).WordNumber, Items(0).MSBPos, Items(0).Length, Items(0).SignPos})
        Assert.Equal(1024.0, Items(0).MSBWeight)
        Assert.True(Items(1).DoubleWord)
        Assert.Equal({3, 32, 32}, {Items(1).WordNumber, Items(1).MSBPos, Items(1).Length})
        Assert.Equal(3, Items.Count)
        Assert.Equal(Zeus_Hardware.CONVERSION_TYPE.SIGNED_BCD, Items(2).ConversionType)
    End Sub

    <Fact>
    Public Sub BCSetNewWithThreeMinorCyclesAndResetRestoresSavedValues()
        Dim H As New HW()
        Dim C As Zeus_Hardware.M1553.Channel = NewChannel(H)
        Dim S As BusController.Set = C.BusController.Sets.Add("", 0)
        Using F As New M.BCSet(EDIT.NEW, S)
            F.Show()
            ' Worked example: 3 minor cycles × 20 ms gives the 60 ms major cycle the label shows.
            F.txtNoMinorCycles.Text = "3" : F.txtPeriod.Text = "20" : F.txtIntermessageGap.Text = "10"
            F.chkActive.Checked = True
            Assert.Equal("60ms", F.lblMajorCycleLength.Text)
            Ok(F)
        End Using
        ' This item sends one word to RT 5's Rx message 3. SaveValue stores 7, and the live value
        ' is then changed to 9.
        Dim T As BusController.TransmitItem = S.TransmitItems.Add(New BusController.TransmitItem(S, Nothing, C.RTs(5).RxMessages(3), Zeus_Hardware.PARITY.GOOD, 1))
        T.DataWords(0).Raw = 7 : T.SaveValue() : T.DataWords(0).Raw = 9
        Using F As New M.BCSet(EDIT.EDIT, S)
            F.Show()
            ' Reset puts the saved 7 back over the live 9, and the box it raises is answered.
            Answering(Sub() F.btnReset.PerformClick())
        End Using
        Assert.Equal(7US, T.DataWords(0).Raw)
        ' The set was ticked active, so the reopened bus controller's active set is this one.
        Dim Again As BusController.Set = Reopen(H).BusController.ActiveSet
        Assert.Equal({3, 20, 10}, {Again.MinorCycles.Count, Again.MinorCyclePeriod, Again.IntermessageGap})
    End Sub

    <Fact>
    Public Sub BCSequenceItemSendsTypedWordsReceivesFromAnRTAndRefusesAnInvalidMessage()
        Dim H As New HW()
        Dim Cycle As BusController.MinorCycle = NewChannel(H).BusController.Sets.Add("Set 1", 1).MinorCycles(0)
        Using F As New M.BCSequenceItem(EDIT.NEW, Cycle.SequenceItems.Add())
            F.Show()
            ' This sets destination RT 5, message 3 and a word count of 2 (index 1). The two words
            ' are typed in hex, and lower-case abcd is stored as 0xABCD.
            F.cboDestinationRT.SelectedIndex = 5 : F.cboDestinationMsg.SelectedIndex = 3 : F.cboWordCount.SelectedIndex = 1
            TypeInRow(F.grdTransmitValues, 0, "1234") : TypeInRow(F.grdTransmitValues, 1, "abcd")
            Ok(F)
        End Using
        Using F As New M.BCSequenceItem(EDIT.NEW, Cycle.SequenceItems.Add())
            F.Show()
            ' This item has a source and no destination, and after reopening its source is RT 5's
            ' Tx message 3.
            F.cboSourceRT.SelectedIndex = 6 : F.cboSourceMsg.SelectedIndex = 3 : F.cboDestinationRT.SelectedIndex = 0
            Ok(F)
        End Using
        Using F As New M.BCSequenceItem(EDIT.NEW, Cycle.SequenceItems.Add())
            F.Show()
            ' This source and destination pair is refused with a box, and the sequence item is
            ' left with no transmit item.
            F.cboSourceRT.SelectedIndex = 6 : F.cboSourceMsg.SelectedIndex = 3 : F.cboDestinationRT.SelectedIndex = 6
            Assert.Equal("Cannot Save Sequence Item: OK", Answering(Sub() Ok(F)).Single())
            Assert.Null(Cycle.SequenceItems(2).TransmitItem)
        End Using
        Using F As New M.BCSequenceItem(EDIT.NEW, Cycle.SequenceItems.Add())
            F.Show()
            ' Source message index 0 turns the word count list into mode codes. Index 9 is mode
            ' code 16, which is saved as the source's mode code with a word count of 1.
            F.cboSourceRT.SelectedIndex = 6 : F.cboSourceMsg.SelectedIndex = 0 : F.cboWordCount.SelectedIndex = 9
            Assert.Equal("16 TRANSMIT VECTOR WORD", F.cboWordCount.Text)
            Ok(F)
        End Using
        Dim Items As BusController.SequenceItemCollection = Reopen(H).BusController.Sets(0).MinorCycles(0).SequenceItems
        Assert.Equal({&H1234US, &HABCDUS}, Items(0).TransmitItem.DataWords.Select(Function(W) W.Raw).ToArray())
        Assert.Same(Items(0).TransmitItem.Set.Channel.RTs(5).RxMessages(3), Items(0).TransmitItem.Destination)
        Assert.Same(Items(0).TransmitItem.Set.Channel.RTs(5).TxMessages(3), Items(1).TransmitItem.Source)
        Assert.Equal({"16", "1"}, {CStr(CInt(CType(Items(Items.Count - 1).TransmitItem.Source, ModeMessage).ModeCode)), CStr(Items(Items.Count - 1).TransmitItem.WordCount)})
        ' Editing the first item shows its RT and message as two digits plus a space, and its word
        ' count as 2.
        Using F As New M.BCSequenceItem(EDIT.EDIT, Items(0))
            F.Show()
            Assert.Equal({"05 ", "03 ", "2"}, {F.cboDestinationRT.Text, F.cboDestinationMsg.Text, F.cboWordCount.Text})
        End Using
    End Sub

    ''' <summary>The BC set runs on the simulated device: RT 5 (emulated, Busy) answers its
    ''' transmit command with its status and set data; RT 6 (not emulated) answers nothing, its
    ''' status shown as missing.</summary>
    <Fact>
    Public Sub RuntimeMessageShowsLiveWordsOfTheRunningSet()
        ' Bus control and RT emulation are both enabled, so the device runs the BC set and RT 5
        ' answers.
        Dim H As New HW()
        Dim C As Zeus_Hardware.M1553.Channel = NewChannel(H)
        C.AllowBusControl = True : C.AllowRTEmulation = True
        C.RTs(5).Emulated = True : C.RTs(5).EmulatedStatusWord.Busy = True
        ' The BC's 2-word transmit command gets this data word back from RT 5, so the hex item on
        ' word 1 reads 55AA.
        C.RTs(5).Sets(0).Messages(3).DataWords(1).Raw = &H55AA
        Dim S As BusController.Set = C.BusController.Sets.Add("Set 1", 1)
        C.BusController.MakeActiveSet(1)
        ' There are four commands: RT 5 transmits 2 words, RT 6 receives 32, RT 6 transmits 1, and
        ' RT 5 gets the synchronise-with-data mode code with bad parity.
        For Each T In {New BusController.TransmitItem(S, C.RTs(5).TxMessages(3), Nothing, Zeus_Hardware.PARITY.GOOD, 2),
                       New BusController.TransmitItem(S, Nothing, C.RTs(6).RxMessages(1), Zeus_Hardware.PARITY.GOOD, 32),
                       New BusController.TransmitItem(S, C.RTs(6).TxMessages(2), Nothing, Zeus_Hardware.PARITY.GOOD, 1),
                       New BusController.TransmitItem(S, Nothing, C.RTs(5).ModeMessages(MODE_CODES.SYNCHRONISE_WITH_DATA), Zeus_Hardware.PARITY.BAD, 1)}
            S.MinorCycles(0).SequenceItems.Add().TransmitItem = S.TransmitItems.Add(T)
        Next
        Dim Item As DataItem = C.RTs(5).TxMessages(3).DataItems.Add()
        Item.WordNumber = 1 : Item.ConversionType = Zeus_Hardware.CONVERSION_TYPE.HEX : Item.Length = 16
        H.ActiveDevice.Open()
        Try
            ' Waiting 300 ms lets the set run several times, so the message count is more than 1.
            Threading.Thread.Sleep(300)
            Using F As New M.DataItem(EDIT.EDIT_RUNTIME, Item, M.DataItem.TAB_PAGES.STATISTICS)
                F.Show()
                F.btnRefresh.PerformClick()
                With F.ctlRuntimeMessage
                    ' In the MIL-STD-1553 layout, RT 5 (00101), transmit (1), subaddress 3 (00011)
                    ' and word count 2 (00010) pack to 0x2C62. RT 5's status with the Busy bit
                    ' (value 8) is 0x2808.
                    Assert.Equal({"2C 62", "28 08", "55 AA", "55AA"}, {.lblTxCmdWord.Text, .lblTxStatusWord.Text, .lblWordRaw.Text, .lblValue.Text})
                    Assert.Equal({"NA", "2", "GOOD"}, {.lblRxStatusWord.Text, .lblWordCount.Text, .lblParity.Text})
                    Assert.True(CLng(.lblCount.Text) > 1)
                End With
            End Using
            Dim Rx As RxMessage = C.RTs(6).RxMessages(1), Mode As ModeMessage = C.RTs(5).ModeMessages(17)
            ' RT 6 (00110), receive (0), subaddress 1 (00001) and 32 words (sent as 00000) pack to
            ' 0x3020. RT 6 is not emulated, so it returns no status word.
            Assert.Equal(&H3020US, Rx.CommandWord.Raw)
            Assert.Null(Rx.StatusWord)
            Using R As New M.RuntimeMessage With {.Message = C.RTs(6).TxMessages(2)}
                R.RefreshDisplay()
                ' RT 6's transmit command gets no reply, so the Tx status shows MISSING and the Rx
                ' status shows NA.
                Assert.Equal({"MISSING", "NA"}, {R.lblTxStatusWord.Text, R.lblRxStatusWord.Text})
            End Using
            ' The value 0x2811 is RT 5, receive, subaddress 0 and mode code 17, and the busy
            ' status 0x2808 comes back despite the bad parity sent.
            Assert.Equal({&H2811US, &H2808US}, {Mode.CommandWord.Raw, Mode.StatusWord.Raw})
            Assert.Equal(Zeus_Hardware.PARITY.BAD, Mode.Parity)
        Finally
            ' The device is closed even when an assertion fails.
            H.ActiveDevice.Close(False)
        End Try
    End Sub

End Class

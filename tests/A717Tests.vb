Imports Zeus_Hardware.A717
Imports Zeus_UI_Comp.Properties
Imports Mode = Zeus_UI_Comp.Properties.Base.EDIT_MODE

Public Class A717Tests

    ''' <summary>A package with one ARINC 717 channel each way, the Tx one with "Set 1".</summary>
    Private Shared Function NewPackage() As HW
        Dim H As New HW()
        H.Package.[New]("A717")
        H.A717_RxChannels.Add("", False)
        H.A717_TxChannels.Add("", False).Sets.Add("Set 1")
        Return H
    End Function

    ''' <summary>Saves the package and opens it in a new HW, as the next run of the program would.</summary>
    Private Shared Function Reopened(ByVal H As HW) As HW
        ' Every call saves over the same file in the temp folder, and Open then reads back the
        ' path the package was saved to, so the reopened HW holds only what was just saved.
        H.Package.Save(IO.Path.Combine(IO.Path.GetTempPath(), "A717Tests.zpa"))
        Dim Again As New HW()
        ' Open is expected to return 0; any other code fails here rather than in a later, less
        ' clear assertion.
        Assert.Equal(0, Again.Package.Open(H.Package.FileName, False))
        Return Again
    End Function

    ''' <summary>
    ''' Shows the dialog and lets pending messages run before OK is clicked, then expects OK to
    ''' raise no message box, so a refused value fails the test at the dialog that refused it.
    ''' </summary>
    Private Shared Sub Ok(ByVal D As Base)
        D.Show() : Application.DoEvents()
        Assert.Empty(Answering(Sub() D.btnOK.PerformClick()))
    End Sub

    <Fact>
    Public Sub ChannelKeepsRateSyncPolicyBarkerCodesAndTxEnabled()
        Dim H = NewPackage()
        Using D As New A717.Channel(Mode.EDIT, H.A717_RxChannels(0))
            ' Index 5 of the rate list is the rate the reopened channel reports as WR_256 and
            ' shows as 256 wps.
            D.cboWordRate.SelectedIndex = 5
            D.chkSyncPolicy.Checked = True
            D.txtBarkerCode1.Text = "1a5" : D.txtBarkerCode4.Text = "fff"
            ' The label shows the typed hex code as 12 bits in groups of four: 1A5 gives 0001 1010
            ' 0101.
            Assert.Equal("0001 1010 0101", D.lblBarkerCode1.Text)
            Ok(D)
        End Using
        Using D As New A717.Channel(Mode.EDIT, H.A717_TxChannels(0))
            D.chkEnabled.Checked = False
            Ok(D)
        End Using
        ' OK alone writes Enabled back to the channel, before any save.
        Assert.False(H.A717_TxChannels(0).Enabled)
        H = Reopened(H)
        Dim Rx = H.A717_RxChannels(0)
        Assert.Equal(WORD_RATE.WR_256, Rx.WordRate)
        ' Changing the rate also resizes the sub-frames: sub-frame 4 (index 3) is expected to hold
        ' 256 words at 256 wps.
        Assert.Equal(256, Rx.SubFrames(3).Words.Count)
        Using D As New A717.Channel(Mode.EDIT, Rx)
            Assert.Equal("256 wps", D.cboWordRate.Text)
            Assert.True(D.chkSyncPolicy.Checked)
            ' Codes typed in lower case come back upper case, and codes 2 and 3, never typed, are
            ' expected back as 5B8 and A47.
            Assert.Equal({"1A5", "5B8", "A47", "FFF"}, {D.txtBarkerCode1.Text, D.txtBarkerCode2.Text, D.txtBarkerCode3.Text, D.txtBarkerCode4.Text})
        End Using
        Using D As New A717.Channel(Mode.EDIT, H.A717_TxChannels(0))
            Assert.False(D.chkEnabled.Checked)
            D.chkEnabled.Checked = True
            Ok(D)
        End Using
        ' Turning Enabled back on must also survive a save and reopen, not only the first change
        ' to False.
        Assert.True(Reopened(H).A717_TxChannels(0).Enabled)
    End Sub

    <Fact>
    Public Sub DataItemsKeepTheirFormatAndShowLiveWordStatistics()
        Dim H = NewPackage()
        ' Word 5 (index 4) of the Tx channel's first sub-frame takes both data items added below.
        Dim W = H.A717_TxChannels(0).SubFrames(0).Words(4)
        Using D As New A717.DataItem(Mode.NEW, W.DataItems.Add())
            D.Show()
            D.txtWeight.Text = "512"
            ' The validating event is raised by hand, as leaving the box would raise it, so the
            ' typed length is taken before OK.
            D.txtLength.Text = "10" : Raise(D.txtLength, "OnValidating", New ComponentModel.CancelEventArgs())
            Ok(D)
        End Using
        Using D As New A717.DataItem(Mode.NEW, W.DataItems.Add())
            D.Show()
            ' Index 5 of the conversion list is the type the reopened item reports as Discrete.
            D.cboConversionType.SelectedIndex = 5
            TypeInRow(D.grdEnumList, 0, "Shut") : TypeInRow(D.grdEnumList, 1, "Open")
            D.ItemName = "Valve"
            Ok(D)
        End Using
        H = Reopened(H)
        Dim Tx = H.A717_TxChannels(0)
        W = Tx.SubFrames(0).Words(4)
        Using D As New A717.DataItem(Mode.EDIT, W.DataItems(0))
            ' With the MSB weighted 512 and 10 bits the LSB weighs 1, so the expected 2's
            ' complement range runs from 1023 down to -1024; 2's Complement was never picked, so
            ' it is the dialog's starting type.
            Assert.Equal("2's Complement 10 1023.00 -1024.00", D.cboConversionType.Text & " " & D.txtLength.Text & " " & D.lblMaximum.Text & " " & D.lblMinimum.Text)
        End Using
        Using D As New A717.DataItem(Mode.EDIT, W.DataItems(1))
            ' A one-bit discrete runs 0 to 1, and the two grid rows are kept as the item's enum
            ' text joined by a semicolon.
            Assert.Equal("Valve Discrete 1 1 0 Shut;Open", D.ItemName & " " & D.cboConversionType.Text & " " & D.txtLength.Text & " " & D.lblMaximum.Text & " " & D.lblMinimum.Text & " " & W.DataItems(1).EnumText)
        End Using
        ' Word 5 sends 0x00B (5 in the BNR item, 1 in the discrete one) at 64 words a second.
        Tx.Sets(0).SubFrames(0).SequenceItems.Add().TransmitItem = Tx.Sets(0).TransmitItems.Add(W, &HB)
        ' Set 1 is the only set, so activating it makes the device send the sequence step added
        ' above.
        Tx.MakeActiveSet(1)
        H.ActiveDevice.Open()
        ' The 1.5 s wait is longer than one sub-frame, and the statistics below expect the word to
        ' have arrived once.
        Threading.Thread.Sleep(1500)
        ' EDIT_RUNTIME with the STATISTICS tab opens the dialog on the runtime word control, which
        ' shows what the channel has received.
        Using D As New A717.DataItem(Mode.EDIT_RUNTIME, W.DataItems(0), A717.DataItem.TAB_PAGES.STATISTICS)
            Dim R = D.ctlRuntimeWord
            Assert.Equal("0 0B 5.00", R.lblRaw.Text & " " & R.lblValue.Text)
            ' A sub-frame lasts a second, so the word comes once in the four-second frame.
            Assert.Equal("1 IN SYNC 64 wps", R.lblCount.Text & " " & R.lblSyncFOM.Text & " " & R.lblWordRate.Text)
            ' Only the unit is checked, since the age depends on timing.
            Assert.EndsWith(" ms", R.lblAge.Text)
        End Using
        H.ActiveDevice.Close(False)
        ' After the device closes, the Rx channel's word 5 is expected to hold what the Tx channel
        ' sent and to report IN_SYNC.
        Dim Rx = H.A717_RxChannels(0).SubFrames(0).Words(4)
        Assert.Equal(&HB, Rx.Raw)
        Assert.Equal(SYNC_FOM.IN_SYNC, Rx.SyncFOM)
    End Sub

    <Fact>
    Public Sub TxSetKeepsAmplitudeRateAndActiveAndResetRestoresSavedValues()
        Dim H = NewPackage()
        Using D As New A717.TxSet(Mode.EDIT, H.A717_TxChannels(0).Sets(0))
            D.txtAmplitude.Text = "70"
            ' Index 8 of the rate list is the rate read back below as 512 wps.
            D.cboWordRate.SelectedIndex = 8
            D.chkActive.Checked = True
            Ok(D)
        End Using
        H = Reopened(H)
        Dim S = H.A717_TxChannels(0).Sets(0)
        ' Checking Active in the dialog makes this set the channel's active set once saved and
        ' reopened.
        Assert.Same(S, H.A717_TxChannels(0).ActiveSet)
        ' The transmit item is added as 0x123, then changed to 0x456 without saving, so Reset has
        ' a difference to undo.
        Dim T = S.TransmitItems.Add(H.A717_TxChannels(0).SubFrames(1).Words(300), &H123)
        T.SetValue(&H456S)
        Using D As New A717.TxSet(Mode.EDIT, S)
            D.Show() : Application.DoEvents()
            Assert.Equal("70 512 wps True", D.txtAmplitude.Text & " " & D.cboWordRate.Text & " " & D.chkActive.Checked)
            ' Reset asks for confirmation in a modal box and PerformClick does not return until it
            ' closes, so a timer ticking inside that box's message loop clicks its Yes button
            ' after 200 ms.
            Dim Yes As New Timer With {.Interval = 200}
            ' The confirmation is the last form opened, and the ampersand is stripped because a
            ' button's text may carry an access-key marker.
            AddHandler Yes.Tick, Sub() Application.OpenForms.Cast(Of Form)().Last().Controls.OfType(Of Button)().First(Function(B) B.Text.Replace("&", "") = "Yes").PerformClick()
            ' The timer is stopped as soon as Reset returns, so it cannot click a Yes on a later
            ' form.
            Yes.Start() : D.btnReset.PerformClick() : Yes.Stop()
        End Using
        ' Reset is expected to put the transmit item back to the value it was added with, 0x123,
        ' undoing SetValue.
        Assert.Equal(&H123S, T.Raw)
    End Sub

    <Fact>
    Public Sub SequenceItemEncodesTheTypedValueAndKeepsSyncAndFunction()
        Dim H = NewPackage()
        Dim Tx = H.A717_TxChannels(0)
        With Tx.SubFrames(2).Words(4).DataItems.Add()
            ' MSB at bit 11, 10 bits and the sign at bit 12 put the value in bits 2 to 12 with the
            ' LSB weighing 1, leaving bit 1 to the discrete added next.
            .ConversionType = CONVERSION_TYPE.TWOS_COMPLIMENT : .MSBPos = 11 : .SignPos = 12 : .Length = 10 : .MSBWeight = 512 : .Precision = 0
        End With
        ' A second item, so that Enter on a refused value would move on to another row.
        With Tx.SubFrames(2).Words(4).DataItems.Add()
            .ConversionType = CONVERSION_TYPE.DISCRETE : .MSBPos = 1 : .Length = 1
        End With
        Dim Steps = Tx.Sets(0).SubFrames(2).SequenceItems
        Using D As New A717.SequenceItem(Mode.NEW, Steps.Add())
            D.Show() : Application.DoEvents()
            ' DoEvents lets the sub-frame and source picks fill the transmit-values grid before a
            ' row is typed into.
            D.cboSubFrame.SelectedIndex = 2 : D.cboSource.SelectedIndex = 4 : Application.DoEvents()
            TypeInRow(D.grdTransmitValues, 0, "-100")
            ' -100 as an 11-bit two's complement number is 2048 - 100 = 1948 (0x79C); moved up one
            ' bit past the discrete it gives 0xF38.
            Assert.Equal("F38", D.txtRaw.Text)
            ' 5000 is above the item's 1023 maximum, so one Invalid Value box is expected and the
            ' raw word must stay F38.
            Assert.Equal({"Invalid Value: OK"}, Answering(Sub() TypeInRow(D.grdTransmitValues, 0, "5000")))
            Assert.Equal("F38", D.txtRaw.Text)
            ' The accepted value is typed again so the grid holds it, not the refused 5000, when
            ' OK is clicked.
            TypeInRow(D.grdTransmitValues, 0, "-100")
            D.cboSync.SelectedIndex = 3 : D.cboFunc.SelectedIndex = 1
            Ok(D)
        End Using
        Using D As New A717.SequenceItem(Mode.NEW, Steps.Add())
            ' A step accepted with nothing picked is expected to be saved with sync pattern 0 and
            ' function 0, as checked after reopening.
            Ok(D)
        End Using
        H = Reopened(H)
        Steps = H.A717_TxChannels(0).Sets(0).SubFrames(2).SequenceItems
        Assert.Equal("0 0", Steps(1).SyncPattern & " " & Steps(1).FunctionRef)
        Using D As New A717.SequenceItem(Mode.EDIT, Steps(0))
            ' The reopened step shows sub-frame index 2 as Sub Frame 3, keeps the raw F38 and
            ' restores the sync and function picks.
            Assert.Equal("Sub Frame 3 005  F38 011 Inc. Count", D.cboSubFrame.Text & " " & D.cboSource.Text & " " & D.txtRaw.Text & " " & D.cboSync.Text & " " & D.cboFunc.Text)
        End Using
    End Sub

End Class

Imports System.ComponentModel
Imports Zeus_Hardware.A429
Imports Mode = Zeus_UI_Comp.Properties.Base.EDIT_MODE

''' <summary>
''' Tests for the ARINC 429 editing dialogs. Each test builds a package, edits it through a dialog
''' as a user would, then saves and reopens it. Checking against the reopened copy shows that a
''' value was written to the package file and read back, rather than only held in memory.
''' </summary>
Public Class A429Tests

    ''' <summary>
    ''' Every test saves to and reopens this one path, so a test only sees what it saved itself.
    ''' </summary>
    Private ReadOnly File As String = IO.Path.Combine(IO.Path.GetTempPath(), "a429tests.zpa")

    ''' <summary>A saved package with one ARINC 429 channel each way; the Tx one has "Set 1" of one
    ''' minor cycle.</summary>
    Private Function NewPackage() As HW
        ' Package.[New] clears any channels and parts before the two channels are added. Index 0
        ' of each channel list is therefore the channel just made.
        Dim H As New HW()
        H.Package.[New]("Test")
        H.A429_RxChannels.Add("", False)
        H.A429_TxChannels.Add("", False).Sets.Add("Set 1", 1)
        ' Saving here creates the file, so each later Save in the test goes over an earlier one.
        H.Package.Save(File)
        Return H
    End Function

    ''' <summary>
    ''' The package is saved again before it is read, so edits made after NewPackage reach the file.
    ''' </summary>
    Private Function Reopen(ByVal H As HW) As HW
        H.Package.Save()
        ' A fresh HW holds nothing from H. Everything the caller checks afterwards comes from the
        ' file alone.
        Dim Again As New HW()
        ' Package.Open returns 1 when the file cannot be loaded or its root is not Package, so a
        ' bad file fails here rather than later.
        Assert.Equal(0, Again.Package.Open(File, False))
        Return Again
    End Function

    ''' <summary>Shows the dialog, lets Change act as the user, then presses OK.</summary>
    Private Sub Edit(Of T As Properties.Base)(ByVal Dialog As T, ByVal Change As Action(Of T))
        ' DoEvents lets the shown dialog finish loading its controls before Change sets them.
        Dialog.Show() : Application.DoEvents()
        Change(Dialog)
        ' The second DoEvents lets the OK handler run fully before the caller goes on.
        Dialog.btnOK.PerformClick() : Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ChannelSettingsAreSavedAndShownAgain()
        Dim H As HW = NewPackage()
        Edit(New Properties.A429.Channel(Mode.EDIT, H.A429_TxChannels(0)), Sub(D)
                                                                             D.optLow.Checked = True
                                                                             D.cboSpeed.SelectedIndex = 20
                                                                             D.txtAmplitude.Text = "80"
                                                                         End Sub)
        Edit(New Properties.A429.Channel(Mode.EDIT, H.A429_RxChannels(0)), Sub(D)
                                                                             D.chkParityError.Checked = True
                                                                             D.chkBitCountError.Checked = True
                                                                         End Sub)
        H = Reopen(H)
        Using D As New Properties.A429.Channel(Mode.EDIT, H.A429_TxChannels(0))
            Assert.True(D.optLow.Checked)
            ' After reopening, the option list still holds its entries and the chosen index and
            ' amplitude come back.
            Assert.Equal("9.38" & " 20 80", D.cboSpeed.Items(31) & " " & D.cboSpeed.SelectedIndex & " " & D.txtAmplitude.Text)
        End Using
        Using D As New Properties.A429.Channel(Mode.EDIT, H.A429_RxChannels(0))
            ' The encoding-error box was never ticked, so it must stay clear: only the chosen
            ' error settings are stored.
            Assert.Equal({True, True, False}, {D.chkParityError.Checked, D.chkBitCountError.Checked, D.chkEncodingError.Checked})
        End Using
    End Sub

    <Fact>
    Public Sub LabelNamesAreSavedAndStatisticsShowTheWordsOfTheRunningSet()
        Dim H As HW = NewPackage()
        ' Labels are indexed by their octal number, as ARINC 429 labels are written, so &O203 is
        ' index 131.
        Edit(New Properties.A429.Label(Mode.EDIT, H.A429_RxChannels(0).Labels(&O203)), Sub(D)
                                                                                         D.txtName.Text = "Altitude"
                                                                                         D.chkSDISpecified.Checked = True
                                                                                         D.cboSDI01.Text = "Left"
                                                                                         D.chkSSMSpecified.Checked = True
                                                                                         D.cboSSM11.Text = "Normal Operation"
                                                                                         D.chkLogged.Checked = True
                                                                                     End Sub)
        H = Reopen(H)
        Dim L As Label = H.A429_RxChannels(0).Labels(&O203)
        Using D As New Properties.A429.Label(Mode.EDIT, L)
            Assert.Equal("Altitude Left Normal Operation", D.txtName.Text & " " & D.cboSDI01.Text & " " & D.cboSSM11.Text)
            Assert.True(D.chkSDISpecified.Checked And D.chkSSMSpecified.Checked And D.chkLogged.Checked)
            ' No word has been received yet, and the parity shown is GOOD.
            Assert.Equal("GOOD", D.ctlRuntimeLabel.lblParity.Text)
        End Using
        Dim S As [Set] = H.A429_TxChannels(0).Sets(0)
        ' The transmit item carries the same label with SDI 01 and SSM 11, and it is placed in the
        ' first minor cycle of Set 1.
        Dim T As TransmitItem = S.TransmitItems.Add(H.A429_TxChannels(0).Labels(&O203), SDI_VALUES.SDI_01, SSM_VALUES.SSM_11, 0)
        S.MinorCycles(0).SequenceItems.Add().TransmitItem = T
        H.A429_TxChannels(0).MakeActiveSet(1)
        ' Opening the device starts traffic. The Rx label's statistics are then expected to
        ' reflect words sent by the Tx set.
        H.ActiveDevice.Open()
        Try
            ' 400 ms lets several minor cycles run before the statistics are read.
            Threading.Thread.Sleep(400)
            Using D As New Properties.A429.Label(Mode.EDIT_RUNTIME, L, Properties.A429.Label.TAB_PAGES.STATISTICS)
                D.Show() : D.btnRefresh.PerformClick()
                With D.ctlRuntimeLabel
                    ' The raw word is shown as 8 hex digits. Its SDI and SSM are shown with the
                    ' names set in the first edit.
                    Assert.Equal(Main.ToHex(T.Raw, 8, True) & " 01 Left 11 Normal Operation GOOD", .lblRaw.Text & " " & .lblSDI.Text & " " & .lblSSM.Text & " " & .lblParity.Text)
                    ' More than two words must arrive so that IntervalText gives a figure: it
                    ' returns blank while Count is below 2.
                    Assert.True(CLng(.lblCount.Text) > 2)
                    Assert.Equal("50.00 ms", .lblInterval.Text)
                End With
            End Using
        Finally
            ' Closing in Finally stops the traffic even when an assertion above fails.
            H.ActiveDevice.Close(False)
        End Try
    End Sub

    <Fact>
    Public Sub DataItemsShowTheirRangeAndKeepNamesTriggersAndOverlapWarnings()
        Dim H As HW = NewPackage()
        Dim L As Label = H.A429_RxChannels(0).Labels(&O203)
        Edit(New Properties.A429.DataItem(Mode.NEW, L.DataItems.Add()), Sub(D)
                                                                           D.txtName.Text = "Alt"
                                                                           D.cboConversionType.SelectedIndex = 0
                                                                           D.cboUnits.Text = "ft"
                                                                           D.txtWeight.Text = "65536"
                                                                           D.DataItemEntry.MSB = 28
                                                                           D.DataItemEntry.DataLength = 17
                                                                           ' A two's-complement item with an MSB weight of
                                                                           ' 65536 and 17 data bits has an LSB of 65536 / 2^16
                                                                           ' = 1. Its range is therefore -2 × 65536 = -131072
                                                                           ' up to 131071. The dialog works these out while the
                                                                           ' fields change.
                                                                           Assert.Equal("-131072.00 131071.00 1", D.lblMinimum.Text & " " & D.lblMaximum.Text & " " & D.lblLSBWeight.Text)
                                                                           Dim Row As DataRowView = CType(D.grdTriggers.DataSource, DataView)(0)
                                                                           ' The trigger row is typed in as text, and ">" is
                                                                           ' expected to come back as GREATER_THAN after
                                                                           ' reopening.
                                                                           Row("Comparitor") = ">" : Row("Value") = 1000 : Row("Text") = "Climbing"
                                                                       End Sub)
        Edit(New Properties.A429.DataItem(Mode.NEW, L.DataItems.Add()), Sub(D)
                                                                           D.txtName.Text = "Mode"
                                                                           D.cboConversionType.SelectedIndex = 6
                                                                           ' Three enumeration names need values 0 to 2, which
                                                                           ' fit in 2 bits, so the item's Length is expected to
                                                                           ' become 2.
                                                                           TypeInRow(D.grdEnumList, 0, "Off") : TypeInRow(D.grdEnumList, 1, "Climb") : TypeInRow(D.grdEnumList, 2, "Descend")
                                                                       End Sub)
        ' A third item that also starts at MSB 28 shares bits with Alt. Pressing OK is expected to
        ' show an overlap warning, which Answering collects.
        Dim Seen As List(Of String) = Answering(Sub() Edit(New Properties.A429.DataItem(Mode.NEW, L.DataItems.Add()), Sub(D) D.DataItemEntry.MSB = 28))
        Assert.Contains(Seen, Function(M) M.StartsWith("Overlapped Data Item"))
        H = Reopen(H)
        L = H.A429_RxChannels(0).Labels(&O203)
        With L.DataItems(0)
            ' SignPos 29, one above MSBPos 28, is the sign bit the dialog placed for the
            ' two's-complement item.
            Assert.Equal("Alt ft 65536 28 17 29 GREATER_THAN 1000 Climbing", String.Join(" ", .Name, .Units, .MSBWeight, .MSBPos, .Length, .SignPos, .Triggers(0).Comparitor, .Triggers(0).ComparitorValue, .Triggers(0).Text))
        End With
        Assert.Equal("Off;Climb;Descend 2", L.DataItems(1).EnumText & " " & L.DataItems(1).Length)
        ' With no SSM name given, SSM 00 keeps its default name.
        Assert.Equal("Failure Warning", L.SSMName(SSM_VALUES.SSM_00))
        Using D As New Properties.A429.DataItem(Mode.EDIT, L.DataItems(0))
            D.Show() : Application.DoEvents()
            ' The range is derived again from the reopened fields, not read as stored text.
            Assert.Equal("Alt -131072.00 131071.00 >", D.txtName.Text & " " & D.lblMinimum.Text & " " & D.lblMaximum.Text & " " & CType(D.grdTriggers.DataSource, DataView)(0)("Comparitor"))
        End Using
    End Sub

    <Fact>
    Public Sub TxSetIsMadeActiveAndWarnsOfAPeriodTooShort()
        Dim H As HW = NewPackage()
        ' A set made with number 0 is the second set of the channel, so after reopening it is
        ' Sets(1).
        Edit(New Properties.A429.TxSet(Mode.NEW, H.A429_TxChannels(0).Sets.Add("", 0)), Sub(D)
                                                                                          D.txtPeriod.Text = "100"
                                                                                          D.txtNoMinorCycles.Text = "2"
                                                                                          D.txtInterwordGap.Text = "4"
                                                                                          D.chkActive.Checked = True
                                                                                          ' Clearing the active box on a new set is expected
                                                                                          ' to show no message.
                                                                                          Assert.Empty(Answering(Sub() D.chkActive.Checked = False))
                                                                                          D.chkActive.Checked = True
                                                                                      End Sub)
        H = Reopen(H)
        Dim Tx As TxChannel = H.A429_TxChannels(0)
        Dim S As [Set] = Tx.Sets(1)
        ' The set comes back active, with its cycle count, period and gap as typed.
        Assert.Equal("2 100 4 True", String.Join(" ", S.MinorCycles.Count, S.MinorCyclePeriod, S.InterwordGap, S.Active))
        Dim T As TransmitItem = S.TransmitItems.Add(Tx.Labels(1), SDI_VALUES.NONE, SSM_VALUES.NONE, 0)
        ' At the ARINC 429 low speed of 12.5 kbit/s, each 32-bit word alone takes 2.56 ms. Forty
        ' words therefore need 102.4 ms before any gaps, more than the 100 ms period.
        For I As Integer = 1 To 40
            S.MinorCycles(0).SequenceItems.Add().TransmitItem = T
        Next
        ' The second minor cycle gets one empty sequence item, so only the first cycle's 40 words
        ' should set off the warning.
        S.MinorCycles(1).SequenceItems.Add()
        Tx.BusSpeed = BUS_SPEED.BUS_LOW_SPEED
        Using D As New Properties.A429.TxSet(Mode.EDIT, S)
            D.Show() : D.txtPeriod.Text = "100"
            ' Raising OnValidating runs the dialog's period check directly, with no focus change
            ' needed.
            Dim Seen As List(Of String) = Answering(Sub() Raise(D.txtPeriod, "OnValidating", New CancelEventArgs()))
            Assert.Contains(Seen, Function(M) M.StartsWith("Micor Cycle Period Warning"))
        End Using
    End Sub

    <Fact>
    Public Sub SequenceItemEncodesTheTypedValueIntoTheWord()
        Dim H As HW = NewPackage()
        Dim Tx As TxChannel = H.A429_TxChannels(0)
        With Tx.Labels(&O203).DataItems.Add()
            .Name = "Alt" : .ConversionType = CONVERSION_TYPE.BINARY_TWOS_COMPLEMENT : .MSBWeight = 65536 : .MSBPos = 28 : .Length = 17 : .SignPos = 29
        End With
        ' With SDISpecified set, the SDI chosen in the dialog goes into the word.
        Tx.Labels(&O203).SDISpecified = True
        Edit(New Properties.A429.SequenceItem(Mode.NEW, Tx.Sets(0).MinorCycles(0).SequenceItems.Add()), Sub(D)
                                                                                                            ' The source list is indexed by label number, so
                                                                                                            ' index &O203 picks the label that holds Alt.
                                                                                                            D.cboSource.SelectedIndex = &O203
                                                                                                            D.cboSDI.SelectedIndex = 1
                                                                                                            D.cboSSM.SelectedIndex = 3
                                                                                                            TypeInRow(D.grdTransmitValues, 0, "12000")
                                                                                                            ' The raw word is shown in hex, and it becomes
                                                                                                            ' &H61770183 once saved.
                                                                                                            Assert.Equal("61770183", D.txtRaw.Text)
                                                                                                            ' 999999 lies outside Alt's range of -131072 to
                                                                                                            ' 131071, so it is refused and the raw word keeps
                                                                                                            ' its last value.
                                                                                                            Dim Seen As List(Of String) = Answering(Sub() TypeInRow(D.grdTransmitValues, 0, "999999"))
                                                                                                            Assert.Contains(Seen, Function(M) M.StartsWith("Invalid Value"))
                                                                                                            Assert.Equal("61770183", D.txtRaw.Text)
                                                                                                            ' Clearing the raw text and validating it empties
                                                                                                            ' the word before 12000 is typed again.
                                                                                                            D.txtRaw.Text = "" : Raise(D.txtRaw, "OnValidating", New CancelEventArgs())
                                                                                                            TypeInRow(D.grdTransmitValues, 0, "12000")
                                                                                                        End Sub)
        H = Reopen(H)
        Dim Item As SequenceItem = H.A429_TxChannels(0).Sets(0).MinorCycles(0).SequenceItems(0)
        Assert.Equal(&H61770183UI, Item.TransmitItem.Raw)
        Using D As New Properties.A429.SequenceItem(Mode.EDIT, Item)
            D.Show() : Application.DoEvents()
            ' The value column is decoded back from the saved raw word, so 12000 shows again with
            ' two decimals.
            Assert.Equal("61770183 12000.00", D.txtRaw.Text & " " & CType(D.grdTransmitValues.DataSource, DataView)(0)("Value"))
        End Using
    End Sub

End Class

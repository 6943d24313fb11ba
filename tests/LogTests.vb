Imports Zeus_Hardware.A429
Imports Zeus_Hardware.LOGFILE

''' <summary>
''' Every test works in one temporary directory. Pkg and the recorded log are shared by the
''' LogAnalysis and Playback tests, while the filter and cancel tests convert logs that Written
''' builds line by line.
''' </summary>
Public Class LogTests

    Private Shared ReadOnly Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "ZeusLogTests")
    Private Shared ReadOnly Pkg As String = Dir & "\log.zpa"
    ''' <summary>
    ''' Holds the path of the device-recorded log. Recorded fills it on its first call and reuses it
    ''' after that, so the 1.5 s recording runs once per test run.
    ''' </summary>
    Private Shared _Recorded As String

    ''' <summary>A package whose Tx channel 1 sends label 203 (data item Alt = 12000) and 204 every
    ''' 50 ms; Rx channel 1 receives them.</summary>
    Private Shared Function NewPackage() As HW
        Dim H As New HW()
        H.Package.[New]("Log")
        H.A429_RxChannels.Add("", False)
        Dim Tx As TxChannel = H.A429_TxChannels.Add("", False)
        Dim S As [Set] = Tx.Sets.Add("Set 1", 1)
        ' Labels are indexed by their octal number. With MSBPos 28 and Length 17, the item spans
        ' bits 28 down to 12, with bit 29 as its sign bit. Its LSB weight is 65536 / 2^16 = 1.
        With Tx.Labels(&O203).DataItems.Add()
            .Name = "Alt" : .ConversionType = CONVERSION_TYPE.BINARY_TWOS_COMPLEMENT : .MSBWeight = 65536 : .MSBPos = 28 : .Length = 17 : .SignPos = 29
        End With
        ' Both labels get the same raw word and each becomes its own sequence item in minor cycle
        ' 0.
        For Each N As Integer In {&O203, &O204}
            Dim T As TransmitItem = S.TransmitItems.Add(Tx.Labels(N), SDI_VALUES.SDI_01, SSM_VALUES.SSM_11, 0)
            T.SetValue(&H61770100L, SSM_VALUES.SSM_11, TX_PARITY.GOOD)
            S.MinorCycles(0).SequenceItems.Add().TransmitItem = T
        Next
        ' Set 1 is made active and the package is saved to Pkg, which LogAnalysis and Playback
        ' later load by path.
        Tx.MakeActiveSet(1)
        H.Package.Save(Pkg)
        Return H
    End Function

    ''' <summary>The log the simulated device writes of that package's traffic in 1.5 s (made once).</summary>
    Private Shared Function Recorded() As String
        If _Recorded Is Nothing Then
            ' The directory is cleared first so the GetFiles lookup below finds only the log this
            ' recording writes. This also deletes Pkg, which NewPackage then saves again.
            If IO.Directory.Exists(Dir) Then IO.Directory.Delete(Dir, True)
            IO.Directory.CreateDirectory(Dir)
            Dim H As HW = NewPackage()
            ' The log path and logging are set before the device opens, so its traffic is recorded
            ' from the start. The 1500 ms sleep is why lblDuration later starts with 00:00:01.
            H.LogPath = Dir : H.Logging = True : H.ActiveDevice.Open()
            Threading.Thread.Sleep(1500)
            H.ActiveDevice.Close(False) : H.Logging = False
            _Recorded = IO.Directory.GetFiles(Dir, "*.log")(0)
        End If
        Return _Recorded
    End Function

    ''' <summary>A log written by hand: labels 203 and 204 of Tx 1 in turn every 250 ms for 4 s, a
    ''' 1553 mode message and a message with no status.</summary>
    Private Shared Function Written(Optional ByVal Last As Integer = 4000) As String
        Dim F As String = Dir & "\written.log"
        IO.Directory.CreateDirectory(Dir)
        Dim Lines As New List(Of String) From {"ZEUS LOG 1", "Device,TEST", "Created,2026-01-02T03:04:05", "Channels,1,0,1,0,0"}
        ' Worked example for Last = 4000: T runs 0, 250, …, 4000, giving 17 lines. Values of T
        ' divisible by 500 give label 203 (9 lines) and the rest give label 204 (8 lines). Each
        ' raw word adds T to the same base, so no two words are alike.
        For T As Integer = 0 To Last Step 250
            Lines.Add(T & ".000,A429,TX1," & If(T Mod 500 = 0, "203", "204") & "," & Hex(&H61770000 + T))
        Next
        Lines.AddRange({"100.000,M1553,1,5,MODE,2,A,2800", "200.000,M1553,1,6,RX,1,A,-,0001", "END," & Last})
        IO.File.WriteAllLines(F, Lines)
        Return F
    End Function

    ''' <summary>Converts the log as Processing would and returns the XML.</summary>
    Private Shared Function Convert(ByVal H As HW, ByVal L As LogFile, ByVal Type As CV_TYPE, ByVal Params As CV_PARAMS, Optional ByVal Rate As Integer = 0) As Xml.XmlDocument
        ' The value -1 marks "not done yet". The handler overwrites it with the LOG_DONE
        ' parameter, and the DoEvents loop keeps the message loop turning until that happens.
        Dim Done As Long = -1
        Dim Handler As HW.ConvertActionEventHandler = Sub(A, P) If A = ACTION_EVENT.LOG_DONE Then Done = P
        AddHandler H.ConvertAction, Handler
        L.StartConversion(Type, Dir & "\out.xml", Params, Rate)
        Do While Done < 0
            Application.DoEvents()
        Loop
        ' The handler is removed so a later conversion on the same HW does not write into this
        ' call's Done. The assert then requires a completed conversion, not a stopped one, before
        ' the XML is read.
        RemoveHandler H.ConvertAction, Handler
        Assert.Equal(CLng(LOGFILE_PARAM.CONV_COMPLETE), Done)
        Dim X As New Xml.XmlDocument
        X.Load(Dir & "\out.xml")
        Return X
    End Function

    <Fact>
    Public Sub FilterUntickLeavesTheLabelOut()
        Dim H As New HW(), L As LogFile = H.LogFiles.Add(Written())
        L.Open()
        H.A429_TxChannels.Add("", True)
        Using F As New Filter(BUS_TYPE.A429, H)
            F.Show() : Application.DoEvents()
            ' A new filter starts with all 256 labels ticked.
            Assert.Equal("ARINC 429 Filter 256", F.Text & " " & F.lstFilter.CheckedItems.Count)
            ' The list index is the label number, so unticking item &O203 drops label 203. With
            ' one item unticked, the check-all box goes indeterminate.
            F.lstFilter.SetItemChecked(&O203, False)
            Assert.Equal(CheckState.Indeterminate, F.chkCheckAll.CheckState)
            F.btnOK.PerformClick()
        End Using
        Dim X As Xml.XmlDocument = Convert(H, L, CV_TYPE.CV_TYPE_ALL, 0)
        ' Of Written's 17 lines, the 9 for label 203 are filtered out and the 8 for label 204
        ' remain.
        Assert.Equal("0 8", X.SelectNodes("//Message[@Label='203']").Count & " " & X.SelectNodes("//Message[@Label='204']").Count)
    End Sub

    <Fact>
    Public Sub LogAnalysisShowsTheLogTakesEventsAndProcessesWithThePackage()
        Dim Log As String = Recorded()
        ' The .evt file beside the log holds one event, Climb, at 0:0:1. Selecting it sets the
        ' start to 1 and leaves a single event in the list.
        IO.File.WriteAllLines(Log.Replace(".log", ".evt"), {"Events", Log, "1", "Test", "0:0:1,E1,Climb"})
        Using D As New LogAnalysis(NewSettings(), Log, Pkg)
            D.Show() : Application.DoEvents()
            Assert.True(D.pnlLogFileInfo.Visible And D.btnOK.Enabled)
            Assert.Equal(IO.Path.GetFileName(Log) & " SIM0001", D.lblName.Text & " " & D.lblDeviceID.Text)
            Assert.StartsWith("00:00:01.", D.lblDuration.Text)
            ' The recorded package has only A429 channels, so only the A429 filter group is
            ' enabled.
            Assert.True(D.grpA429Filter.Enabled And Not (D.grpA717Filter.Enabled Or D.grpM1553Filter.Enabled))
            D.lstEvents.SelectedIndex = 0
            Assert.Equal("1 1", D.txtStart.Text & " " & D.lstEvents.Items.Count)
            D.chkAnalyseAll.Checked = True : D.optCVTypeAll.Checked = True
            D.chkIncomplete.Checked = False
            D.btnOK.PerformClick()
            Dim X As New Xml.XmlDocument
            X.Load(D.txtOutputFile.Text)
            ' The Alt value is decoded through the data item defined in the package passed as Pkg.
            Assert.Equal("12000.00", X.SelectSingleNode("//Message[@Label='203']/DataItem[@Name='Alt']/@Value").Value)
            Assert.Equal(D.txtOutputFile.Text, D.txtXMLFile.Text)
            ' A copy of the log under a new name is chosen and converted again in the same dialog
            ' session.
            IO.File.Copy(Log, Dir & "\again.log", True)
            D.cboLogFile.Text = Dir & "\again.log" : D.btnOK.PerformClick()
            X.Load(D.txtOutputFile.Text)
            Assert.Equal("12000.00", X.SelectSingleNode("//Message[@Label='203']/DataItem[@Name='Alt']/@Value").Value)
            ' The stylesheet outputs only the count of Message elements, so the text file must
            ' hold the same number as the last converted XML.
            IO.File.WriteAllText(Dir & "\t.xsl", "<xsl:stylesheet version='1.0' xmlns:xsl='http://www.w3.org/1999/XSL/Transform'><xsl:output method='text'/><xsl:template match='/'><xsl:value-of select='count(//Message)'/></xsl:template></xsl:stylesheet>")
            D.txtXSLFile.Text = Dir & "\t.xsl"
            Dim Seen As List(Of String) = Answering(Sub() Raise(D.btnTransform, "OnClick", EventArgs.Empty))
            Assert.StartsWith("Trasformation Complete", Seen(0))
            Assert.Equal(X.SelectNodes("//Message").Count.ToString, IO.File.ReadAllText(D.txtOutput.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ProcessingStopsOnCancelAndReportsErrors()
        ' Written(40000000) writes 160,001 A429 lines covering 40,000 s, so the conversion is
        ' still running when the first progress event arrives.
        Dim H As New HW(), L As LogFile = H.LogFiles.Add(Written(40000000))
        L.Open()
        Dim Done As Long = -1
        Using D As New Processing(H, L, Dir & "\cancel.xml", CV_TYPE.CV_TYPE_ALL, 0)
            ' The first LOG_PROGRESS while the dialog is shown clicks Cancel, and LOG_DONE reports
            ' how the conversion ended.
            AddHandler H.ConvertAction, Sub(A, P)
                                            If A = ACTION_EVENT.LOG_PROGRESS AndAlso D.Visible Then D.btnCancel.PerformClick()
                                            If A = ACTION_EVENT.LOG_DONE Then Done = P
                                        End Sub
            D.ShowDialog()
        End Using
        ' The loop waits for LOG_DONE in case it arrives after the dialog has closed.
        Do While Done < 0
            Application.DoEvents()
        Loop
        Assert.Equal(CLng(LOGFILE_PARAM.CONV_STOP), Done)
        ' A current time short of the log's end shows the conversion stopped early rather than
        ' finishing.
        Assert.True(L.CurrentTime < 40000000)
        ' An output path in a directory that does not exist makes processing fail, and the error
        ' box's text is checked.
        Dim Seen As List(Of String) = Answering(Sub() Call New Processing(H, L, Dir & "\no\such\dir.xml", CV_TYPE.CV_TYPE_ALL, 0).ShowDialog())
        Assert.Contains(Seen, Function(S) S.StartsWith("Error Processing Log File"))
    End Sub

    <Fact>
    Public Sub PlaybackPlaysTheLogIntoTheLabels()
        Dim Log As String = Recorded()
        Dim H As New HW(), Reg As Zeus = NewSettings()
        ' Open returns 0 on success. Pkg must be open so the played words land on its labels.
        Assert.Equal(0, H.Package.Open(Pkg, False))
        ' Clearing the recent-log list makes the log played here the first entry checked at the
        ' end.
        Reg.MRULogFiles = ""
        Using D As New Playback(H, Reg, Log)
            D.Show() : Application.DoEvents()
            Assert.True(D.pnlLogFileInfo.Visible And D.btnOK.Enabled)
            Assert.Equal(IO.Path.GetFileName(Log), D.lblName.Text)
            D.cboPlaybackRate.Text = "1000" : D.cboPlaybackInterval.Text = "200"
            D.btnOK.PerformClick()
            Assert.True(D.LogFile.Active)
        End Using
        ' The 1.5 s recording holds about 30 label-203 words at one per 50 ms. After 600 ms, the
        ' label must hold the played raw value and its count must lie between 25 and 32.
        Threading.Thread.Sleep(600)
        With H.A429_TxChannels(0).Labels(&O203)
            Assert.Equal(&H61770183UI, .Raw)
            Assert.InRange(.MsgCount, 25, 32)
        End With
        Using D As New Playback(H, Reg, Pkg)
            D.Show() : Application.DoEvents()
            ' Given a package instead of a log, the dialog shows no log info and keeps OK
            ' disabled, while the recent list now starts with the log played above.
            Assert.False(D.pnlLogFileInfo.Visible Or D.btnOK.Enabled)
            Assert.Equal(Log, D.cboLogFile.Items(0))
        End Using
    End Sub

End Class

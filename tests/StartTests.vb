''' <summary>
''' Builds the splash screen, start page and options dialog directly, with a fresh HW and settings
''' from NewSettings, and drives them through Raise and Answering where no public member exists.
''' Settings live in the registry, so a second NewSettings reads back what a form saved, and each
''' options test checks its result that way.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub SplashShowsProductVersionAndRegistration()
        Using S As New Splash("3.0", "Build 7", "KEY-1", "Jo Pilot", 0, False)
            ' DoEvents lets the shown form handle its pending messages before the labels are read.
            S.Show() : Application.DoEvents()
            Assert.Equal(Main._ProductName, S.lblProductName.Text)
            Assert.Equal(Main._ProductStrapLine, S.lblProductStrapLine.Text)
            Assert.Equal("3.0", S.lblVersion.Text)
            Assert.Equal("Build 7", S.lblBuild.Text)
            Assert.Equal("KEY-1", S.lblLicenseKey.Text)
            Assert.Equal("Jo Pilot", S.lblRegisteredUser.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StartPageListsTheSimulatedDeviceAndRecentPackages()
        Dim Reg = NewSettings()
        ' Entries are split on | and each is name;path, so two entries fill the first two links,
        ' the path going to the tooltip, and the third stays hidden.
        Reg.MRUPackages = "Rig A;/path/a.zpa|Rig B;/path/b.zpa"
        Dim Hardware As New HW()
        Using P As New StartPage("3.0", Reg, Hardware)
            Dim Raised As New List(Of String)
            ' Records each action with its first parameter, to check what a link click raises.
            AddHandler P.ActionClick, Sub(A, P1, P2) Raised.Add(A.ToString() & " " & P1)
            ' RefreshPage fills the date, device list and recent links, and opens the active
            ' device.
            P.Show() : P.RefreshPage() : Application.DoEvents()
            Assert.Equal(Format(Now, "dddd, dd MMMM yyyy"), P.lblDate.Text)
            Assert.Same(Hardware.ActiveDevice, P.cboDevices.SelectedItem)
            Assert.Equal(Zeus_Hardware.DEVICE.DEVICE_STATUS.Opened, Hardware.ActiveDevice.Status)
            Assert.Equal("Rig A", P.lnkFile1.Text)
            Assert.Equal("/path/b.zpa", P.ttpStart.GetToolTip(P.lnkFile2))
            Assert.True(P.lnkFile2.Visible)
            Assert.False(P.lnkFile3.Visible)
            ' LinkLabel has no public click, so the protected OnLinkClicked is called.
            Raise(P.lnkFile2, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(P.lnkFile2.Links(0)))
            Assert.Equal({"OPEN_PACKAGE /path/b.zpa"}, Raised)
        End Using
    End Sub

    <Fact>
    Public Sub StartPageRefreshReopensTheActiveDeviceListedOnce()
        Dim Hardware As New HW()
        Using P As New StartPage("3.0", NewSettings(), Hardware)
            P.Show() : P.RefreshPage() : Application.DoEvents()
            Raise(P.lblRefresh, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(P.lblRefresh.Links(0)))
            Assert.Equal(1, P.cboDevices.Items.Count)
            Assert.Same(Hardware.ActiveDevice, P.cboDevices.SelectedItem)
            Assert.Equal(Zeus_Hardware.DEVICE.DEVICE_STATUS.Opened, Hardware.ActiveDevice.Status)
            ' After closing and deactivating the device, refreshing again still lists one item, so
            ' entries are not duplicated.
            Hardware.ActiveDevice.Close(False) : Hardware.ActiveDevice.Active = False
            Raise(P.lblRefresh, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(P.lblRefresh.Links(0)))
            Assert.Equal(1, P.cboDevices.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsApplySavesAndCancelDoesNot()
        Using O As New Options(NewSettings(), Options.OPTION_TAB.GENERAL, New HW())
            O.Show()
            O.txtLogPath.Text = "/tmp/ZeusTests/Applied"
            ' PerformClick does nothing on a disabled button, so Apply is enabled before it is
            ' pressed.
            O.btnApply.Enabled = True : O.btnApply.PerformClick()
            Assert.False(O.btnApply.Enabled)
            O.txtLogPath.Text = "/tmp/ZeusTests/Cancelled"
            ' Cancel after Apply keeps what Apply saved and drops the later path.
            O.btnCancel.PerformClick()
        End Using
        Assert.Equal("/tmp/ZeusTests/Applied", NewSettings().LogPath)
    End Sub

    <Fact>
    Public Sub OptionsSaveIsReadBackByANewZeus()
        Dim Reg = NewSettings()
        Using O As New Options(Reg, Options.OPTION_TAB.GENERAL, New HW())
            O.Show()
            O.txtLogPath.Text = "/tmp/ZeusTests/NewLog"
            O.picForeColour.BackColor = Drawing.Color.Navy
            ' OK saves the log path and page colour and creates the log folder, checked below.
            O.btnOK.PerformClick()
        End Using
        Dim Again = NewSettings()
        Assert.Equal("/tmp/ZeusTests/NewLog", Again.LogPath)
        Assert.Equal(Drawing.Color.Navy.ToArgb(), Again.PageForegroundColour.ToArgb())
        Assert.True(IO.Directory.Exists("/tmp/ZeusTests/NewLog"))
    End Sub

    <Fact>
    Public Sub OptionsRefusesAnUpdateIntervalBelowTen()
        Dim Reg = NewSettings()
        ' A saved 250 lets the test see the refused value replaced by the stored one.
        Reg.UpdateInterval = 250 : Reg.Save()
        Using O As New Options(Reg, Options.OPTION_TAB.OPERATION, New HW())
            O.Show() : Application.DoEvents()
            ' Typed into the box's edit part, as a user would.
            O.txtUpdateInterval.Controls.OfType(Of TextBox)().Single().Text = "5"
            ' Validating is raised directly so the test can read Cancel; Answering closes the
            ' single warning box and returns its text.
            Dim E As New ComponentModel.CancelEventArgs()
            Dim Said = Answering(Sub() Raise(O.txtUpdateInterval, "OnValidating", E))
            Assert.True(E.Cancel)
            Assert.Single(Said)
            Assert.Equal("250", O.txtUpdateInterval.Text)
        End Using
        ' The refused value is never saved.
        Assert.Equal(250, NewSettings().UpdateInterval)
    End Sub

    <Fact>
    Public Sub OptionsHardwareTabOpensAndClosesTheDevice()
        Dim Hardware As New HW()
        Using O As New Options(NewSettings(), Options.OPTION_TAB.HARDWARE, Hardware)
            O.Show() : Application.DoEvents()
            Assert.Equal(Hardware.ActiveDevice.Serial, O.lblSerial.Text)
            Assert.Equal("M1553 x 2, A429 Rx x 4, A429 Tx x 4, A717 Rx x 2, A717 Tx x 2", O.lblChannels.Text)
            Assert.Equal("Closed", O.lblStatus.Text)
            ' Each press toggles the device, and the status label and button text follow.
            O.btnOpenClose.PerformClick()
            Assert.Equal("Opened", O.lblStatus.Text)
            Assert.Equal("Close Device", O.btnOpenClose.Text)
            O.btnOpenClose.PerformClick()
            Assert.Equal("Closed", O.lblStatus.Text)
        End Using
    End Sub

End Class

' A settings dialog that copies values from a Zeus object into controls on three tabs, lets the
' user change them through folder, colour and font dialogs and input fields, and writes them back
' through Save. The hardware tab shows the active device of an optional HW object and lets the
' user pick, open, close, disconnect, reconnect and refresh devices. The constructor stores the
' references and picks the starting tab, then Load fills the controls, builds the hardware view
' and only afterwards hooks the Validated handlers that enable Apply. OK and Apply both go through
' Save, while Cancel only closes, though the history-clear buttons have already changed the shared
' Zeus object in memory.
Option Explicit On

Public Class Options

#Region "Constructors"
    ''' <summary>
    ''' Hardware may be omitted, in which case RefreshHardwareTab shows a placeholder entry instead
    ''' of devices. DisableDeviceSelection locks the device controls here, and RefreshHardwareTab
    ''' checks the same flag before it enables the device list again.
    ''' </summary>
    Public Sub New(ByRef RegistryValues As Zeus, DefaultTab As Options.OPTION_TAB, Optional Hardware As Zeus_Hardware.HW = Nothing, Optional DisableDeviceSelection As Boolean = False)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        _Reg = RegistryValues
        _HW = Hardware
        _DisableDeviceSelection = DisableDeviceSelection
        ' The enum value is used directly as the tab index, so GENERAL, HARDWARE and OPERATION
        ' must stay in the same order as the tab pages.
        tabOptions.SelectedIndex = DefaultTab
        If DisableDeviceSelection = True Then
            cboDevices.Enabled = False
            grpInformation.Enabled = False
            btnRefresh.Enabled = False
        End If
    End Sub
#End Region

#Region "Events"
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub Options_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim fontConverter As New FontConverter()
        Dim colorConverter As New ColorConverter()
        'load general members
        txtPackagePath.Text = _Reg.PackagePath
        txtLogPath.Text = _Reg.LogPath
        txtCapturePath.Text = _Reg.CapturePath
        txtRegisteredUser.Text = _Reg.RegisteredUser
        'load hardware members
        RefreshHardwareTab()
        'Load the Run Time members
        chkSplashScreen.Checked = _Reg.SplashScreen
        ' The font is held as text in the text box; Save and btnFont_Click both parse this text
        ' back into a Font with FontConverter.
        txtFont.Text = fontConverter.ConvertToString(_Reg.PageFont)
        picBackColour.BackColor = _Reg.PageBackgroundColour
        picForeColour.BackColor = _Reg.PageForegroundColour
        txtFreshThreshold.Text = _Reg.FreshThreshold
        txtUpdateInterval.Text = _Reg.UpdateInterval
        chkAutoSave.Checked = _Reg.AutoSave
        chkSaveSetValues.Checked = _Reg.PersistSetValueChangesOnSave
        chkEnableLogging.Checked = _Reg.LoggingEnabledOnStartup
        'Load the Test Run Configuration prompt
        Select Case _Reg.RunTestPrompt
            Case 0
                optFirstTime.Checked = True
            Case 1
                optAlways.Checked = True
            Case 2
                optNever.Checked = True
        End Select
        'hook all controls up to validated event
        For Each tab As TabPage In tabOptions.TabPages
            For Each c As Control In tab.Controls
                For Each innerctrl As Control In c.Controls
                    AddHandler innerctrl.Validated, AddressOf Control_Validated
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' One handler serves three buttons and picks the title and target text box from the sender's
    ''' name; a name not listed exits before any dialog is shown.
    ''' </summary>
    Private Sub btnPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPackagePath.Click, btnLogPath.Click, btnCapturePath.Click
        Dim fd As New FolderBrowserDialog
        Dim title As String
        Dim Box As TextBox

        Select Case sender.name
            Case "btnPackagePath"
                title = "Select the Package path..."
                Box = txtPackagePath
            Case "btnLogPath"
                title = "Select the Log file path..."
                Box = txtLogPath
            Case "btnCapturePath"
                title = "Select the Capture file path..."
                Box = txtCapturePath
            Case Else
                Exit Sub
        End Select

        With fd
            .ShowNewFolderButton = True
            ' The browser opens at the folder currently in the box, and the box changes only when
            ' the user confirms with OK.
            .SelectedPath = Box.Text
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Box.Text = .SelectedPath
                btnApply.Enabled = True
            End If
        End With
    End Sub

    Private Sub picColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBackColour.Click, picForeColour.Click
        Dim colorConverter As New ColorConverter()
        Dim cd As New ColorDialog
        ' The picture box's BackColor is the stored colour itself, so Save reads it straight from
        ' the control with no conversion.
        cd.Color = sender.BackColor
        If cd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            sender.BackColor = cd.Color
            btnApply.Enabled = True
        End If
    End Sub

    Private Sub btnFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFont.Click
        Dim fd As New FontDialog
        Dim fontConverter As New FontConverter()
        fd.Font = fontConverter.ConvertFromString(txtFont.Text)
        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFont.Text = fontConverter.ConvertToString(fd.Font)
            btnApply.Enabled = True
        End If
    End Sub

    Private Sub btnClearPackageHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearPackageHistory.Click
        ' The history is cleared on the Zeus object at once rather than through a control, so it
        ' stays cleared in memory even if the dialog is cancelled.
        _Reg.MRUPackages = ""
        MsgBox("Most recently used package list has been cleared.", MsgBoxStyle.Information, "Package History Cleared")
        btnApply.Enabled = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Save()
        Close()
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Save()
        ' Apply turns itself off until the next edit, dialog choice or validated control turns it
        ' back on.
        btnApply.Enabled = False
    End Sub

    ''' <summary>Save all current information in the Registry.</summary>
    Private Sub Save()
        Dim fontConverter As New FontConverter()
        Dim colorConverter As New ColorConverter()
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        'save general members
        _Reg.PackagePath = txtPackagePath.Text
        _Reg.LogPath = txtLogPath.Text
        _Reg.CapturePath = txtCapturePath.Text
        _Reg.RegisteredUser = txtRegisteredUser.Text
        'Save the Run Time members
        _Reg.SplashScreen = chkSplashScreen.Checked
        _Reg.PageFont = fontConverter.ConvertFromString(txtFont.Text)
        _Reg.PageBackgroundColour = picBackColour.BackColor
        _Reg.PageForegroundColour = picForeColour.BackColor
        ' The text is assigned to the Zeus properties as is, so any conversion to their types
        ' happens on assignment.
        _Reg.FreshThreshold = txtFreshThreshold.Text
        _Reg.UpdateInterval = txtUpdateInterval.Text
        _Reg.AutoSave = chkAutoSave.Checked
        _Reg.PersistSetValueChangesOnSave = chkSaveSetValues.Checked
        _Reg.LoggingEnabledOnStartup = chkEnableLogging.Checked
        'save the Test Run Configuration prompt
        _Reg.RunTestPrompt = grpTestRunPrompt.Tag
        'save the contents of the Registry
        _Reg.Save()
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub Control_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        btnApply.Enabled = True
    End Sub

    Private Sub btnDisconnectDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnectDevice.Click
        ' The button caption doubles as the connection state: "Disconnect Device" means currently
        ' connected. A return of 0 counts as success, and the caption only flips on success, so a
        ' failure offers the same action again.
        If btnDisconnectDevice.Text = "Disconnect Device" Then
            If _HW.DisconnectTest = 0 Then
                MsgBox("The current device (" & _HW.ActiveDevice.Type & " " & _HW.ActiveDevice.Serial & ") has been successfully disconnected.", MsgBoxStyle.Information, "Device Disconnected")
                btnDisconnectDevice.Text = "Reconnect Device"
            Else
                MsgBox("The current device (" & _HW.ActiveDevice.Type & " " & _HW.ActiveDevice.Serial & ") failed to disconnect.", MsgBoxStyle.Exclamation, "Device Disconnect Failed")
            End If
        Else
            If _HW.ReconnectTest = 0 Then
                MsgBox("The current device (" & _HW.ActiveDevice.Type & " " & _HW.ActiveDevice.Serial & ") has been successfully reconnected.", MsgBoxStyle.Information, "Device Reconnected")
                btnDisconnectDevice.Text = "Disconnect Device"
            Else
                MsgBox("The current device (" & _HW.ActiveDevice.Type & " " & _HW.ActiveDevice.Serial & ") failed to reconnect.", MsgBoxStyle.Exclamation, "Device Reconnect Failed")
            End If
        End If
    End Sub
#End Region

#Region "Methods"
    ''' <summary>Refresh hardware tab information.</summary>
    Private Sub RefreshHardwareTab(Optional ByVal Index As Integer = -1)
        Dim Channels As String
        Dim Device As Zeus_Hardware.DEVICE.Device

        ' The list is rebuilt in the order of _HW.Devices, so a list index equals a device index,
        ' which cboDevices_SelectedIndexChanged relies on.
        cboDevices.Items.Clear()
        If _HW IsNot Nothing Then
            For Each Device In _HW.Devices
                cboDevices.Items.Add(Device.Serial)
            Next
            If _HW.ActiveDevice IsNot Nothing Then
                If _DisableDeviceSelection = False Then cboDevices.Enabled = True
                grpInformation.Visible = True
                'always set the counters to visible... when counters are updated the visible state is set
                grpCounters.Visible = True
                With _HW.ActiveDevice
                    lblSerial.Text = .Serial
                    lblID.Text = .ID
                    lblDescription.Text = .Description
                    ' Channels starts as Nothing, which VB treats as an empty string in
                    ' concatenation and comparison. For example, 2 M1553 channels and 4 A429 Rx
                    ' channels give "M1553 x 2, A429 Rx x 4, ", and the Mid call below trims the
                    ' final ", ".
                    If .M1553ChannelCount > 0 Then Channels += "M1553 x " & .M1553ChannelCount & ", "
                    If .A429RxChannelCount > 0 Then Channels += "A429 Rx x " & .A429RxChannelCount & ", "
                    If .A429TxChannelCount > 0 Then Channels += "A429 Tx x " & .A429TxChannelCount & ", "
                    If .A717RxChannelCount > 0 Then Channels += "A717 Rx x " & .A717RxChannelCount & ", "
                    If .A717TxChannelCount > 0 Then Channels += "A717 Tx x " & .A717TxChannelCount & ", "
                    If Channels = "" Then
                        lblChannels.Text = "Unavailable"
                    Else
                        lblChannels.Text = Mid(Channels, 1, Channels.Length - 2)
                    End If
                    lblFirmwareVersion.Text = .FirmwareVersion
                    lblStatus.Text = .Status.ToString
                    'change the open/close button depending on the status of the device
                    If .Status = Zeus_Hardware.DEVICE.DEVICE_STATUS.Opened Then
                        btnOpenClose.Text = "Close Device"
                        cboDevices.Enabled = False
                    Else
                        btnOpenClose.Text = "Open Device"
                        If _DisableDeviceSelection = False Then cboDevices.Enabled = True
                    End If
                    'set the disable controls
                    If .Type = "80583" And _HW.Package.Name = "" = False Then
                        btnDisconnectDevice.Visible = True
                        btnDisconnectDevice.Enabled = True
                        If _HW.State = Zeus_Hardware.HW_STATE.Connected Then
                            btnDisconnectDevice.Text = "Disconnect Device"
                        Else
                            btnDisconnectDevice.Text = "Reconnect Device"
                        End If
                    Else
                        btnDisconnectDevice.Visible = False
                    End If
                    'show potential errors & the count for messages
                    lblBufferOverflow.Text = .BufferOverflowCount
                    lblComsError.Text = .ComsErrorCount
                    lblMessages.Text = .MessageCount
                    lblTimeTicks.Text = .TimeTickCount
                    ' Setting the text can change the selected index and raise
                    ' SelectedIndexChanged, whose _CurIndex check stops it from refreshing again
                    ' for the same index.
                    cboDevices.Text = .Serial
                End With
            Else
                grpInformation.Visible = False
                grpCounters.Visible = False
            End If
        Else
            ' Selecting the placeholder raises SelectedIndexChanged, but with _HW being Nothing
            ' that handler only records the index.
            cboDevices.Items.Add("Hardware not initialised.")
            cboDevices.SelectedIndex = 0
            cboDevices.Enabled = False
            grpInformation.Visible = False
            grpCounters.Visible = False
        End If
    End Sub
#End Region
   
#Region "Event Handlers"
    Private Sub bntOpenClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenClose.Click
        Dim Status As Integer
        ' The action is chosen from the device's real status rather than the button caption. A
        ' non-zero result is treated as failure and shown in hexadecimal, and the button states
        ' change only on success.
        If _HW.ActiveDevice.Status = Zeus_Hardware.DEVICE.DEVICE_STATUS.Opened Then
            'close the device
            Status = _HW.ActiveDevice.Close(False)
            If Status = 0 Then
                btnOpenClose.Text = "Open Device"
                cboDevices.Enabled = True
                btnRefresh.Enabled = True
                btnDisconnectDevice.Enabled = False
            Else
                MsgBox("There was an error closing this device. Check that you do not have a Test, Search or Playback in progress. Error No: " & Hex(Status), MsgBoxStyle.Critical, "Error Closing Device")
            End If
        Else
            'open the device
            Status = _HW.ActiveDevice.Open
            If Status = 0 Then
                btnOpenClose.Text = "Close Device"
                cboDevices.Enabled = False
                btnRefresh.Enabled = False
                ' Only devices of type "80583" enable the disconnect button after opening,
                ' matching the same type test in RefreshHardwareTab.
                If _HW.ActiveDevice.Type = "80583" Then
                    btnDisconnectDevice.Enabled = True
                Else
                    btnDisconnectDevice.Enabled = False
                End If
            Else
                MsgBox("There was an error opening this device. Check that another device is not already open... Error No: " & Hex(Status), MsgBoxStyle.Critical, "Error Opening Device")
            End If
        End If
        ' The status label is updated after either branch, whether or not the call succeeded.
        lblStatus.Text = _HW.ActiveDevice.Status.ToString
    End Sub

    Private Sub cboDevices_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDevices.SelectedIndexChanged
        ' Skipping an unchanged index prevents a loop, because RefreshHardwareTab sets the list
        ' text and can raise this event again.
        If _CurIndex <> cboDevices.SelectedIndex Then
            _CurIndex = cboDevices.SelectedIndex
            If _HW IsNot Nothing Then
                ' Marking the chosen device active makes it _HW.ActiveDevice, which
                ' RefreshHardwareTab then displays.
                _HW.Devices(cboDevices.SelectedIndex).Active = True
                RefreshHardwareTab()
            End If
        End If
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        If _HW IsNot Nothing Then
            _HW.Devices.Refresh("")
            RefreshHardwareTab()
        End If
    End Sub

    Private Sub btnClearLogFileHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearLogFileHistory.Click
        _Reg.MRULogFiles = ""
        MsgBox("Most recently used log file list has been cleared.", MsgBoxStyle.Information, "Log File History Cleared")
        btnApply.Enabled = True
    End Sub

    ''' <summary>Radio buttons clicked - store which index was selected in the tag field of the group box of each radio button.</summary>
    Private Sub opt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFirstTime.CheckedChanged, optAlways.CheckedChanged, optNever.CheckedChanged
        ' CheckedChanged fires for the button losing its check as well as the one gaining it; only
        ' the newly checked button writes its Tag.
        If sender.checked Then
            grpTestRunPrompt.Tag = sender.tag
        End If
    End Sub

    Private Sub txtUpdateInterval_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUpdateInterval.ValueChanged
        ' Values of 250 ms or more show the plain unit, and anything lower adds the fast-CPU hint.
        If txtUpdateInterval.Value >= 250 Then
            lblUpdateInterval.Text = "ms"
        Else
            lblUpdateInterval.Text = "ms   (Fast CPU Only)"
        End If
    End Sub

    Private Sub txtUpdateInterval_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtUpdateInterval.Validating
        ' A True result from NotWithinRange sets e.Cancel, which keeps focus on the control and
        ' stops its Validated event, so Apply is not enabled by a rejected value.
        e.Cancel = NotWithinRange(sender, "Update Interval", 10, 5000, _Reg.UpdateInterval)
    End Sub
#End Region

#Region "Properties"
    Private _Reg As Zeus
    ''' <summary>
    ''' Stays Nothing when no hardware was passed in; RefreshHardwareTab and the refresh and
    ''' selection handlers check for that before using it.
    ''' </summary>
    Private _HW As Zeus_Hardware.HW
    Private _DisableDeviceSelection As Boolean = False
    ''' <summary>
    ''' Starts at -2, below the lowest SelectedIndex of -1, so the first selection change is always
    ''' handled.
    ''' </summary>
    Private _CurIndex As Integer = -2
#End Region

#Region "Types"
    ''' <summary>
    ''' The numeric values 0, 1 and 2 are used directly as tab indices by the constructor.
    ''' </summary>
    Public Enum OPTION_TAB
        GENERAL
        HARDWARE
        OPERATION
    End Enum
#End Region

End Class

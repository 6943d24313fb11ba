' Builds a start page that lets the user start package actions, reopen recent packages and choose
' the active hardware device. The constructor stores the version, _Reg and _HW, fills the
' recent-package links from _Reg.MRUPackages and fills the device list. The Load handler then sets
' the date, product and version labels. Buttons, the number keys 1 to 4 and the recent-package
' links do no work themselves; they only raise ActionClick for the host to handle. Picking a
' device closes the previously active one and opens the new one, and the refresh link calls
' Devices.Refresh before rebuilding the list.
Option Strict On
Option Explicit On 

Imports Zeus_Hardware

Public Class StartPage

    Private _Version As String

    Private _Reg As Zeus
    Private _HW As HW

#Region "Actions"

    Public Enum ACTION_TYPE
        CREATE_PACKAGE
        PACKAGE_WIZARD
        OPEN_PACKAGE
        SEARCH
        CUSTOM_ADDIN
    End Enum

    ''' <summary>
    ''' Param1 carries a package path only when a recent-package link raises OPEN_PACKAGE; every
    ''' other raise passes an empty Param1, and every raise passes an empty Param2.
    ''' </summary>
    Public Event ActionClick(ByVal Action As ACTION_TYPE, ByVal Param1 As String, ByVal Param2 As String)

#End Region

    Private Sub lblURL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblURL.Click
        Dim p As New System.Diagnostics.Process
        ' The label holds the address without a scheme, so the prefix is added here;
        ' UseShellExecute lets the shell open it with the registered handler.
        p.StartInfo.FileName = ("http://" & lblURL.Text)
        p.StartInfo.UseShellExecute = True
        p.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        p.Start()
    End Sub

    Public Sub New(ByVal Version As String, ByRef Reg As Zeus, ByRef HW As HW)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        InitialiseStartPage(Version, Reg, HW)
    End Sub

    Private Sub InitialiseStartPage(ByVal Version As String, ByRef Reg As Zeus, ByRef HW As HW)
        _Version = Version
        _Reg = Reg
        _HW = HW

        Me.lblCopyright.Text = Main._Copyright
        ' Right-aligns the label with a 20 px margin: a 600 px wide page and a 150 px label give
        ' Left = 430.
        lblCopyright.Left = Me.Width - lblCopyright.Width - 20

        LoadMRU()
        RefreshPage()
    End Sub

    Private Sub LoadMRU()
        ' Errors are skipped, so a list with fewer than four entries, or an entry without ";",
        ' leaves the affected links unchanged instead of throwing.
        On Error Resume Next
        Dim MRUEntries() As String

        ' Entries are separated by "|" and each is "name;path". For "Pkg A;a.pkg", InStr gives 6,
        ' so the link text is Mid(s, 1, 5) = "Pkg A" and the tooltip is Mid(s, 7) = "a.pkg". The
        ' tooltip is the only place the path is kept for the click handler.
        MRUEntries = _Reg.MRUPackages.Split(New Char() {CType("|", Char)})
        lnkFile1.Text = Mid(MRUEntries(0), 1, InStr(MRUEntries(0), ";") - 1)
        ttpStart.SetToolTip(lnkFile1, Mid(MRUEntries(0), InStr(MRUEntries(0), ";") + 1))
        lnkFile2.Text = Mid(MRUEntries(1), 1, InStr(MRUEntries(1), ";") - 1)
        ttpStart.SetToolTip(lnkFile2, Mid(MRUEntries(1), InStr(MRUEntries(1), ";") + 1))
        lnkFile3.Text = Mid(MRUEntries(2), 1, InStr(MRUEntries(2), ";") - 1)
        ttpStart.SetToolTip(lnkFile3, Mid(MRUEntries(2), InStr(MRUEntries(2), ";") + 1))
        lnkFile4.Text = Mid(MRUEntries(3), 1, InStr(MRUEntries(3), ";") - 1)
        ttpStart.SetToolTip(lnkFile4, Mid(MRUEntries(3), InStr(MRUEntries(3), ";") + 1))

        ' A link and its label are only made visible when a name was read for that slot.
        If lnkFile1.Text <> "" Then
            lblFile1.Visible = True
            lnkFile1.Visible = True
            lnkFile1.AutoSize = True
        End If

        If lnkFile2.Text <> "" Then
            lblFile2.Visible = True
            lnkFile2.Visible = True
            lnkFile2.AutoSize = True
        End If

        If lnkFile3.Text <> "" Then
            lblFile3.Visible = True
            lnkFile3.Visible = True
            lnkFile3.AutoSize = True
        End If

        If lnkFile4.Text <> "" Then
            lblFile4.Visible = True
            lnkFile4.Visible = True
            lnkFile4.AutoSize = True
        End If
    End Sub

    Public Sub RefreshPage()
        If Me.Visible Then
            'Load the device stuff
            Dim D As Zeus_Hardware.DEVICE.Device

            ' The list is rebuilt from scratch, so devices that Devices.Refresh has removed
            ' disappear from it.
            cboDevices.Items.Clear()
            For Each D In _HW.Devices
                cboDevices.Items.Add(D)
            Next
            ' Assigning SelectedItem raises SelectedIndexChanged when the index changes, which
            ' runs the handler below and reopens that device.
            cboDevices.SelectedItem = _HW.ActiveDevice
        End If
    End Sub

    Private Sub StartPage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblDate.Text = Format(Now, "dddd, dd MMMM yyyy")
        lblDate.Left = Me.Width - (lblDate.Width + 20)
        lblProductRangeName.Text = Main._ProductRangeName
        lblProductName.Text = Main._ProductName
        lblVersion.Text = _Version
        ' Places the version just after the product name, overlapping it by 5 px.
        lblVersion.Left = lblProductName.Left + lblProductName.Width - 5
    End Sub

#Region "Button Clicks"

    Private Sub btnCreatePackage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreatePackage.Click
        RaiseEvent ActionClick(ACTION_TYPE.CREATE_PACKAGE, "", "")
    End Sub

    Private Sub btnOpenPackage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenPackage.Click
        RaiseEvent ActionClick(ACTION_TYPE.OPEN_PACKAGE, "", "")
    End Sub

    Private Sub btnPackageWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent ActionClick(ACTION_TYPE.PACKAGE_WIZARD, "", "")
    End Sub

    Private Sub lnkFile_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFile4.LinkClicked, lnkFile3.LinkClicked, lnkFile2.LinkClicked, lnkFile1.LinkClicked
        Dim PackageFilename As String

        ' The tooltip text set in LoadMRU is the package path, not the displayed name.
        PackageFilename = ttpStart.GetToolTip(CType(sender, Control))
        RaiseEvent ActionClick(ACTION_TYPE.OPEN_PACKAGE, PackageFilename, "")
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        RaiseEvent ActionClick(ACTION_TYPE.SEARCH, "", "")
    End Sub

    Private Sub btnCustomAddin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomAddin.Click
        RaiseEvent ActionClick(ACTION_TYPE.CUSTOM_ADDIN, "", "")
    End Sub

#End Region

    Private Sub cboDevices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDevices.SelectedIndexChanged
        Dim D As Zeus_Hardware.DEVICE.Device = CType(cboDevices.SelectedItem, Zeus_Hardware.DEVICE.Device)

        'First check that it is not already active and in use, Device.Status will be busy then
        Select Case D.Status
            Case Zeus_Hardware.DEVICE.DEVICE_STATUS.DEVICE_BUSY
                MsgBox("The currently selected device (" & D.ToString & ") is currently in use." & ControlChars.CrLf & ControlChars.CrLf & _
                "Please close any other applications that be using this device and reload the ZEUS application.", MsgBoxStyle.Exclamation, "Device In Use")
                ' Leaving here keeps the previously active device open, even though the list now
                ' shows the rejected device.
                Exit Sub
            Case Zeus_Hardware.DEVICE.DEVICE_STATUS.INIT_ERROR
                MsgBox("The currently selected device (" & D.ToString & ") has encountered an initialisation problem." & ControlChars.CrLf & ControlChars.CrLf & _
                "Please unplug and replug in the device and restart the ZEUS application.", MsgBoxStyle.Exclamation, "Device Initialisation Error")
                Exit Sub
        End Select

        'Close the old active device
        If Not (_HW.ActiveDevice Is Nothing) Then
            _HW.ActiveDevice.Close(False)
        End If

        'Set the new device active and open it
        D.Active = True
        D.Open()
    End Sub

    Private Sub StartPage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Select Case e.KeyChar
            ' The number keys mirror the buttons. The wizard has no key, and each PerformClick
            ' raises ActionClick through that button's Click handler.
            Case "1"c
                btnCreatePackage.PerformClick()
            Case "2"c
                btnOpenPackage.PerformClick()
            Case "3"c
                btnSearch.PerformClick()
            Case "4"c
                btnCustomAddin.PerformClick()
        End Select
    End Sub

    Private Sub lblRefresh_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblRefresh.LinkClicked
        Me.Cursor = Cursors.WaitCursor
        'First Close it so that all associated UI and open devices are closed
        If Not (_HW.Devices.ActiveDevice Is Nothing) Then
            _HW.Devices.ActiveDevice.Close(False)
        End If

        'Now refresh will work, but RefreshPage must be called to add the device to the list
        _HW.Devices.Refresh("")
        ' Without this call the combo would still list the device objects from before the refresh.
        RefreshPage()
        Me.Cursor = Cursors.Default
    End Sub

End Class

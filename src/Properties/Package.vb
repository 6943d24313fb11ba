' Edit form for a hardware package: the constructor stores the package and calls Initialise, then
' InitialiseProperties (new package) or LoadProperties (existing package) fill the controls. Both
' of these call SetProperties, which reads device definitions from Hardware.xml in the application
' folder into the default-device combo and preselects a matching entry. In NEW mode, each combo
' selection change reruns ConfigureChannels, which rewrites the five channel-count boxes from the
' chosen device's channel list. OnSave creates the channels, sets and an optional starter page for
' new packages, then copies the descriptive text fields back to the package in every mode.
Option Strict Off
Option Explicit On
Namespace Properties
Partial Public Class Package

#Region " Constructor "
    ''' <summary>
    ''' If Package is Nothing, only ErrorClose runs and no field is set. Otherwise _Package is
    ''' assigned before Initialise, because the property overrides below read it.
    ''' </summary>
    Public Sub New(ByVal EditMode As EDIT_MODE, ByVal Package As Zeus_Hardware.Package, Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        If Package Is Nothing Then
            ErrorClose(EditMode)
        Else
            _Package = Package
            Initialise(EditMode, "Package")
            ' The TAB_PAGES value is used directly as the tab index, so GENERAL selects tab 0 and
            ' HARDWARE selects tab 1.
            tabProperty.SelectedIndex = Tab
            ItemIcon = imlIcon.Images(0)
        End If
    End Sub
#End Region

#Region " Properties / Declarations "
    Private _Package As Zeus_Hardware.Package

    Public Overrides ReadOnly Property Item() As Object
        Get
            Return _Package
        End Get
    End Property

    Public Enum TAB_PAGES
        GENERAL
        HARDWARE
    End Enum

    ''' <summary>
    ''' Holds one Device element read from Hardware.xml. Channels mixes the three nested channel
    ''' classes, and ConfigureChannels and OnSave tell them apart with TypeOf.
    ''' </summary>
    Private Class Device
        Public Name As String
        Public Type As String
        Public Version As Integer
        Public Channels As New ArrayList

        Public Sub New(ByVal n As String, ByVal t As String, ByVal v As Integer)
            Name = n
            Type = t
            Version = v
        End Sub

        Public Overrides Function ToString() As String
            ' This is the combo's display text, so Name "A", Type "B" and Version 2 show as "A (B
            ' v2)".
            Return Name & " (" & Type & " v" & Version & ")"
        End Function

        Public Class ARINC429Channel
            Public Type As Zeus_Hardware.FLOW_TYPE

            Public Sub New(ByVal t As Zeus_Hardware.FLOW_TYPE)
                Type = t
            End Sub

            ''' <summary>
            ''' The comparison ignores case. Any text other than RX or TX leaves Type at the enum's
            ''' default value.
            ''' </summary>
            Public Sub New(ByVal t As String)
                If UCase(t) = "RX" Then Type = Zeus_Hardware.FLOW_TYPE.RX
                If UCase(t) = "TX" Then Type = Zeus_Hardware.FLOW_TYPE.TX
            End Sub
        End Class

        Public Class ARINC717Channel
            Public Type As Zeus_Hardware.FLOW_TYPE

            Public Sub New(ByVal t As Zeus_Hardware.FLOW_TYPE)
                Type = t
            End Sub

            Public Sub New(ByVal t As String)
                If UCase(t) = "RX" Then Type = Zeus_Hardware.FLOW_TYPE.RX
                If UCase(t) = "TX" Then Type = Zeus_Hardware.FLOW_TYPE.TX
            End Sub
        End Class

        Public Class MILSTD1553Channel
            Public BusMonitor As Boolean
            Public BusController As Boolean
            Public RTEmulator As Boolean
            ''' <summary>
            ''' The property has no declared type, so it returns Object, and its value is always
            ''' BUS_TYPE.MILSTD1553.
            ''' </summary>
            Public ReadOnly Property Type()
                Get
                    Return Zeus_Hardware.BUS_TYPE.MILSTD1553
                End Get
            End Property
            Public Sub New(ByVal bm As Boolean, ByVal bc As Boolean, ByVal rt As Boolean)
                BusMonitor = bm
                BusController = bc
                RTEmulator = rt
            End Sub
        End Class
    End Class
#End Region

#Region " Methods "
    Private Sub tabProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged
        Select Case tabProperty.SelectedIndex
            Case 0
                txtAuthor.Focus()
            Case 1
                'Do nowt
        End Select
    End Sub

    Private Sub cboDefaultDeviceType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDefaultDeviceType.SelectedIndexChanged
        ' The warning appears only for an existing package with a non-empty stored default type,
        ' outside loading, when the user picks a device whose Type differs. The .Type call is
        ' late-bound, which Option Strict Off permits.
        If Not EditMode = EDIT_MODE.NEW And Not _Loading And Not _Package.DefaultDeviceType = "" Then
            If Not cboDefaultDeviceType.SelectedItem Is Nothing Then
                If cboDefaultDeviceType.SelectedItem.Type <> _Package.DefaultDeviceType Then MsgBox("Changing the default target device for an existing package will not affect the channel configuration (this must done manually), however it will supress any warning messages when using this package with a different device.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OKOnly, "Default Device Warning")
            End If
        End If

        If cboDefaultDeviceType.SelectedIndex = -1 Then
            lblDefaultDeviceType.Text = "<none>"
        Else
            lblDefaultDeviceType.Text = cboDefaultDeviceType.Text
        End If

        ' Channel counts follow the selected device only for a new package. For an existing
        ' package they come from LoadProperties.
        If EditMode = EDIT_MODE.NEW Then ConfigureChannels()
    End Sub

    Private Sub txtCounts_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtARINC429Rx.Validating, txtARINC429Tx.Validating, txtARINC717Rx.Validating, txtARINC717Tx.Validating, txtMILSTD1553.Validating
        ' Validation is cancelled, keeping the focus in the box, whenever NotWithinRange returns
        ' True for the 0 to 10 range.
        e.Cancel = NotWithinRange(sender, "this channel count", 0, 10, 0)
    End Sub

    Private Sub txtCounts_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtARINC429Rx.KeyPress, txtARINC429Tx.KeyPress, txtARINC717Rx.KeyPress, txtARINC717Tx.KeyPress, txtMILSTD1553.KeyPress
        ' When LimitEntry returns True, the keystroke is marked handled and is not typed into the
        ' box.
        e.Handled = LimitEntry(sender.Text, e.KeyChar, True, True)
    End Sub

    Private Sub SetProperties()
        Dim stream As System.IO.FileStream
        Dim reader As System.Xml.XmlTextReader
        Dim xDesc As String, xSerial As String

        Try
            ' If the file cannot be opened, the method returns before anything is added to the
            ' combo, so nothing gets preselected.
            stream = New System.IO.FileStream(Application.StartupPath & "\" & "Hardware.xml", IO.FileMode.Open, IO.FileAccess.Read)
            reader = New System.Xml.XmlTextReader(stream)
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            With reader
                ' With no resolver, external references are not fetched. Dropping whitespace nodes
                ' means each Read lands on element nodes, which the LocalName checks rely on.
                .XmlResolver = Nothing
                .WhitespaceHandling = Xml.WhitespaceHandling.None
                .MoveToContent()
                If Not .IsEmptyElement And .IsStartElement() Then
                    .Read()
                    ' Reading walks forward from the root until it meets a node named Devices. In
                    ' between, only nodes named Device are turned into entries.
                    While Not .LocalName() = "Devices"
                        Select Case .LocalName()
                            Case "Device"
                                ' The Version attribute string is converted implicitly to Integer
                                ' for the constructor.
                                Dim device As New Device(.GetAttribute("Name"), .GetAttribute("Type"), .GetAttribute("Version"))
                                If Not .IsEmptyElement And .IsStartElement Then
                                    .Read()
                                    ' Child elements are read until the Device end tag. A
                                    ' self-closing <Device/> skips this loop and is added with no
                                    ' channels.
                                    While Not .LocalName() = "Device"
                                        Select Case .LocalName()
                                            Case "ARINC429"
                                                device.Channels.Add(New Device.ARINC429Channel(.GetAttribute("Type")))
                                            Case "ARINC717"
                                                device.Channels.Add(New Device.ARINC717Channel(.GetAttribute("Type")))
                                            Case "MILSTD1553"
                                                device.Channels.Add(New Device.MILSTD1553Channel(.GetAttribute("BM"), .GetAttribute("BC"), .GetAttribute("RT")))
                                        End Select
                                        .Read()
                                    End While
                                End If
                                cboDefaultDeviceType.Items.Add(device)
                        End Select
                        .Read()
                    End While
                End If
            End With
        Finally
            reader.Close()
            stream.Close()
        End Try

        ' The match key depends on the mode. For a new package it is the first five characters of
        ' the active device's serial (for example "ABCDE123" gives "ABCDE") plus its description.
        ' Otherwise it is the stored DefaultDeviceType.
        If EditMode = EDIT_MODE.NEW Then
            Dim activeDevice As Zeus_Hardware.DEVICE.Device = _Package.HW.ActiveDevice
            If Not activeDevice Is Nothing Then
                xSerial = Mid(activeDevice.Serial, 1, 5)
                xDesc = activeDevice.Description
            End If
        Else
            xSerial = _Package.DefaultDeviceType
        End If
        For i As Integer = 0 To cboDefaultDeviceType.Items.Count - 1
            ' An item matches on Type or Name. The loop never stops early, so the last matching
            ' item wins. Setting SelectedIndex raises the combo's SelectedIndexChanged handler.
            If xSerial = cboDefaultDeviceType.Items(i).Type Or xDesc = cboDefaultDeviceType.Items(i).Name Then cboDefaultDeviceType.SelectedIndex = i
        Next
    End Sub

    Private Sub ConfigureChannels()
        Dim device As Device

        ' When nothing is selected, device is Nothing and all five counts stay at "0".
        device = cboDefaultDeviceType.SelectedItem

        txtARINC429Rx.Text = "0"
        txtARINC429Tx.Text = "0"
        txtARINC717Rx.Text = "0"
        txtARINC717Tx.Text = "0"
        txtMILSTD1553.Text = "0"
        If Not device Is Nothing Then
            For i As Integer = 0 To device.Channels.Count - 1
                ' Select Case True runs only the first case whose TypeOf test holds.
                Select Case True
                    Case TypeOf device.Channels(i) Is Device.ARINC429Channel
                        ' Any channel that is not RX, including one whose type string was
                        ' unrecognised, is counted as Tx.
                        If device.Channels(i).Type = Zeus_Hardware.FLOW_TYPE.RX Then
                            ' Under Option Strict Off, "0" += 1 converts the text to a number,
                            ' adds one and writes back "1". Two RX channels therefore end at "2".
                            txtARINC429Rx.Text += 1
                        Else
                            txtARINC429Tx.Text += 1
                        End If
                    Case TypeOf device.Channels(i) Is Device.ARINC717Channel
                        If device.Channels(i).Type = Zeus_Hardware.FLOW_TYPE.RX Then
                            txtARINC717Rx.Text += 1
                        Else
                            txtARINC717Tx.Text += 1
                        End If
                    Case TypeOf device.Channels(i) Is Device.MILSTD1553Channel
                        txtMILSTD1553.Text += 1
                End Select
            Next
        End If
    End Sub

    Protected Overrides Sub InitialiseProperties()
        'Package
        ItemName = "New Package"
        ' A new package shows today's date as its created date.
        lblCreated.Text = "Created: " & Format(Now, "dd MMM yyyy")
        ' Modified is compared with Nothing, so an unset date leaves the label blank.
        If _Package.Modified = Nothing Then
            lblModified.Text = ""
        Else
            lblModified.Text = "Modified: " & Format(Now, "dd MMM yyyy")
        End If

        'Hardware
        txtAuthor.Text = Environment.UserName

        'Set Target Device based upon active device
        SetProperties()
    End Sub

    ''' <summary>
    ''' Fills the controls from an existing package. The hardware tab is locked in the EDIT and
    ''' EDIT_RUNTIME modes.
    ''' </summary>
    Protected Overrides Sub LoadProperties()
        'Package
        ItemName = _Package.Name
        lblCreated.Text = "Created: " & Format(_Package.Created, "dd MMM yyyy")
        If _Package.Modified = Nothing Then
            lblModified.Text = ""
        Else
            lblModified.Text = "Modified: " & Format(_Package.Modified, "dd MMM yyyy")
        End If

        'Hardware
        txtAuthor.Text = _Package.Author
        txtCompany.Text = _Package.Company
        txtProject.Text = _Package.Project
        txtDescription.Text = _Package.Description

        If (EditMode = EDIT_MODE.EDIT) Or (EditMode = EDIT_MODE.EDIT_RUNTIME) Then
            MakeReadOnly(tabHardware)
        End If
        grpMiscSettings.Visible = False

        'Set Target Device based upon package
        SetProperties()

        'Set channel counts
        txtARINC429Rx.Text = _Package.HW.A429_RxChannels.Count
        ' The counts are taken from the package's own channel collections. They are written after
        ' SetProperties, so the package's values, not the selected device's, are what the boxes
        ' show.
        txtARINC429Tx.Text = _Package.HW.A429_TxChannels.Count
        txtARINC717Rx.Text = _Package.HW.A717_RxChannels.Count
        txtARINC717Tx.Text = _Package.HW.A717_TxChannels.Count
        txtMILSTD1553.Text = _Package.HW.M1553_Channels.Count

    End Sub

    Protected Overrides Sub DisableRestrictedControls()
        MakeReadOnly(grpTargetDevice)
    End Sub

    Protected Overrides Sub OnSave(ByRef Cancel As Boolean)
        ' Channels are built only for a new package. An existing package only has its text fields
        ' and default device type saved below.
        If EditMode = EDIT_MODE.NEW Then
            'Must specify at least one channel
            If (Val(txtARINC429Rx.Text) = 0) And (Val(txtARINC429Tx.Text) = 0) And _
               (Val(txtARINC717Rx.Text) = 0) And (Val(txtARINC717Tx.Text) = 0) And _
               (Val(txtMILSTD1553.Text) = 0) Then
                ' Val of each box is 0 for empty or "0" text, so the save is refused when all five
                ' are zero.
                MsgBox("You must select a default target device or at least specify a channel on which this package is based.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OKOnly, "No Channels Selected")
                Cancel = True
                Exit Sub
            End If

            'Warning message on attempt to target a device where one or more different type are present in the package
            '(on edit, this is prevented completely)
            If cboDefaultDeviceType.SelectedIndex <> -1 And Not _Package.HW.ActiveDevice.Serial = "NODEVICE" Then
                ' The mismatch prompt is skipped when nothing is selected or the active device's
                ' serial is "NODEVICE". Answering No cancels the save.
                If cboDefaultDeviceType.SelectedItem.Type <> _Package.HW.ActiveDevice.Type Then
                    If MsgBox("The selected default device type (" & cboDefaultDeviceType.Text & ") for this package does not match the currently attatched active device (" & _Package.HW.ActiveDevice.Name & "). Running a package targeted for a different device may produce unexpected results." & vbNewLine & vbNewLine & "Are you sure you want to do this?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "Default Device Warning") = MsgBoxResult.No Then
                        Cancel = True
                        Exit Sub
                    End If
                End If
            End If

            'Now build the necessary channels
            _Package.[New](ItemName)

            ' Val("3") makes the loop create three channels. An empty box gives 0 and creates
            ' none.
            For i As Integer = 1 To Val(txtARINC429Rx.Text)
                _Package.HW.A429_RxChannels.Add("", False)
            Next
            For i As Integer = 1 To Val(txtARINC429Tx.Text)
                With _Package.HW.A429_TxChannels.Add("", False)
                    If chkCreateSet.Checked Then
                        ' Each ARINC 429 Tx channel gets "Set 1" with a second argument of 1.
                        ' ARINC 717 Tx channels below get their set without that argument.
                        .Sets.Add("Set 1", 1)
                    End If
                End With
            Next
            For i As Integer = 1 To Val(txtARINC717Rx.Text)
                _Package.HW.A717_RxChannels.Add("", False)
            Next
            For i As Integer = 1 To Val(txtARINC717Tx.Text)
                With _Package.HW.A717_TxChannels.Add("", False)
                    If chkCreateSet.Checked Then
                        .Sets.Add("Set 1")
                    End If
                End With
            Next
            ' The i-th 1553 channel copies its capabilities from the i-th MILSTD1553Channel entry
            ' of the selected device, with j counting only 1553 entries. For device channels [429
            ' RX, 1553 bc=True, 1553 bc=False], channel 1 takes k=1 and channel 2 takes k=2. A
            ' third channel finds no match and keeps its defaults.
            For i As Integer = 1 To Val(txtMILSTD1553.Text)
                With _Package.HW.M1553_Channels.Add("", False)
                    Dim device As Device = cboDefaultDeviceType.SelectedItem
                    Dim j As Byte = 0
                    If Not device Is Nothing Then
                        For k As Integer = 0 To device.Channels.Count - 1
                            If TypeOf device.Channels(k) Is Device.MILSTD1553Channel Then
                                j += 1
                                If j = i Then
                                    .AllowBusControl = device.Channels(k).BusController
                                    .AllowRTEmulation = device.Channels(k).RTEmulator
                                    ' A bus-controller set is added only when bus control is
                                    ' allowed and the create-set box is ticked.
                                    If .AllowBusControl And chkCreateSet.Checked Then .BusController.Sets.Add("Set 1", 1)
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                End With
            Next

            'Create a default page group / page if required
            If chkCreatePage.Checked Then
                ' Creates one page group holding one page, with a title label that takes the
                ' page's name, colour and font.
                Dim PG As Zeus_Hardware.Display.PageGroup = _Package.PageGroups.Add("Page Group 1")
                Dim P As Zeus_Hardware.Display.Page = PG.Pages.Add("Page 1", "")
                Dim lbl As Zeus_Hardware.Display.PageItem.Label = P.PageItems.Add(Zeus_Hardware.Display.CONTROL_TYPE.LABEL, "Page Title")
                lbl.Location = New System.Drawing.Point(10, 10)
                ' The label is 400 wide and 1.2 times the font's line height, so a height of 20
                ' gives 24.
                lbl.Size = New System.Drawing.Size(400, P.Font.GetHeight() * 1.2)
                lbl.Text = P.Name
                lbl.ForeColour = P.ForeColour
                lbl.Font = P.Font
            End If
        End If

        'Save the package
        _Package.Name = ItemName
        ' These text fields are written back to the package in every edit mode.
        _Package.Author = txtAuthor.Text
        _Package.Company = txtCompany.Text
        _Package.Project = txtProject.Text
        _Package.Description = txtDescription.Text
        ' When no device is selected, the existing DefaultDeviceType is left unchanged.
        If Not cboDefaultDeviceType.SelectedItem Is Nothing Then _Package.DefaultDeviceType = cboDefaultDeviceType.SelectedItem.Type
    End Sub

#End Region

End Class
End Namespace

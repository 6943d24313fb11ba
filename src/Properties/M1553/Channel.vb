' Edits one M1553 hardware channel in a tabbed form. The constructor stores the channel and passes
' the edit mode to Initialise. The InitialiseProperties and LoadProperties overrides copy channel
' values into the controls through the shared SetProperties, and OnSave writes the controls back.
' Extended-property and policy bit flags are split into check boxes on load and summed back into
' integers on save. The _Channel field is the state every step reads, so it must be set before any
' of them runs.
Imports Zeus_UI_Comp.Zeus_Util_Functions


Namespace Properties.M1553
    Partial Public Class Channel

        Inherits Base

        ''' <summary>
        ''' The channel being edited, returned by Item. It stays Nothing when the constructor takes
        ''' the ErrorClose path.
        ''' </summary>
        Private _Channel As Zeus_Hardware.M1553.Channel
        ''' <summary>
        ''' Amplitude limits passed to NotWithinRange when the amplitude box is validated: 0.1 to
        ''' 10.
        ''' </summary>
        Public Const MAX_AMPLITUDE_VALUE As Double = 10
        Public Const MIN_AMPLITUDE_VALUE As Double = 0.1

        ''' <summary>
        ''' The values double as tab indices, because the constructor assigns Tab straight to
        ''' SelectedIndex, so they must follow the page order of tabProperty.
        ''' </summary>
        Public Enum TAB_PAGES As Integer
            GENERAL = 0
            STATISTICS = 1
            NOTES = 2
        End Enum

        Public Sub New(ByVal EditMode As EDIT_MODE, ByVal Channel As Zeus_Hardware.M1553.Channel, Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL)
            MyBase.New()
            InitializeComponent()
            ' A null channel closes the form through ErrorClose instead of initialising it.
            If Channel Is Nothing Then
                ErrorClose(EditMode)
            Else
                _Channel = Channel
                Initialise(EditMode, "Channel")
                ' This runs after Initialise, so a non-default tab is selected once the controls
                ' hold their values.
                Me.tabProperty.SelectedIndex = Tab
                ItemIcon = Me.imlIcon.Images(0)
            End If
        End Sub

        Public Overrides ReadOnly Property Item() As Object
            Get
                Return _Channel
            End Get
        End Property
        Private Sub Channel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        End Sub
        Private Sub tabProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged
            ' The cases mirror TAB_PAGES and move focus to the first useful control on each page.
            Select Case tabProperty.SelectedIndex
                Case 0
                    chkBusController.Focus()
                Case 1
                    btnRefresh.Focus()
                Case 2
                    ctlNotes.Focus()
            End Select

        End Sub
        Private Sub txtAmplitude_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAmplitude.Validating
            ' Setting Cancel keeps focus in the box while the value lies outside 0.1 to 10.
            e.Cancel = NotWithinRange(sender, "Amplitude", MIN_AMPLITUDE_VALUE, MAX_AMPLITUDE_VALUE, MAX_AMPLITUDE_VALUE)
        End Sub
        Private Sub txtAmplitude_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmplitude.KeyPress
            ' When LimitEntry returns True the key press is swallowed.
            e.Handled = LimitEntry(sender.Text, e.KeyChar, False, True)

        End Sub
        Private Sub txtRTResponseTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRTResponseTime.Validating

            ' RT response time must lie between 6 and 12.
            e.Cancel = NotWithinRange(sender, "RT Response Time", 6, 12, 10)
        End Sub
        Private Sub txtRTResponseTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRTResponseTime.KeyPress

            e.Handled = LimitEntry(sender.Text, e.KeyChar, False, True)
        End Sub
        Private Sub chkRTEmulator_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRTEmulator.CheckedChanged
            ' Turning emulation on with an empty box fills in 10, which passes the 6 to 12 check
            ' above.
            If (chkRTEmulator.Checked And txtRTResponseTime.Text = "") Then
                txtRTResponseTime.Text = 10
            End If
        End Sub
        Private Sub SetProperties()
            chkBusController.Checked = _Channel.AllowBusControl
            chkRTEmulator.Checked = _Channel.AllowRTEmulation
            txtAmplitude.Text = _Channel.Amplitude
            ' The response time is read only when emulation is allowed; otherwise the box keeps
            ' its earlier text, such as the "8" seeded by InitialiseProperties.
            If _Channel.AllowRTEmulation Then
                txtRTResponseTime.Text = _Channel.RTEmulator.RTResponseTime
            End If
            cboMCSubAddress.Text = _Channel.ModeCodeSubAddress

            ' A set flag gives a nonzero And. For example, a value holding only EXT_FAST_LINK
            ' ticks this box and leaves the USB power box clear.
            chkEnableFastLinks.Checked = (_Channel.ExtendedProperties And Zeus_Hardware.M1553.Channel.EXTENDED_PROPERTIES.EXT_FAST_LINK) <> 0
            chkEnablePrimaryUSBPower.Checked = (_Channel.ExtendedProperties And Zeus_Hardware.M1553.Channel.EXTENDED_PROPERTIES.EXT_USB_POWER) <> 0

            ' Each policy And result is converted to Boolean, so any nonzero bit checks the box.
            chkParityError.Checked = (_Channel.ChannelPolicy And Zeus_Hardware.M1553.Channel.POLICY.PARITY_ERROR)
            chkManchesterError.Checked = (_Channel.ChannelPolicy And Zeus_Hardware.M1553.Channel.POLICY.MANCHESTER_ERROR)
            chkMissingStatusResponse.Checked = (_Channel.ChannelPolicy And Zeus_Hardware.M1553.Channel.POLICY.MISSING_STATUS_RESPONSE)
            chkMsgErrorBitSet.Checked = (_Channel.ChannelPolicy And Zeus_Hardware.M1553.Channel.POLICY.MESSAGE_ERROR_BIT_SET)
            chkStatusRespNotClear.Checked = (_Channel.ChannelPolicy And Zeus_Hardware.M1553.Channel.POLICY.STATUS_RESPONSE_NOT_CLEAR)

        End Sub
        Protected Overrides Sub InitialiseProperties()
            ' An unnamed channel gets its ToString text as a default name.
            If (_Channel.Name = "") Then
                ItemName = _Channel.ToString
            End If

            lblNumber.Text = _Channel.Number

            ' This seed survives SetProperties only when the channel does not allow RT emulation.
            txtRTResponseTime.Text = "8"

            SetProperties()
        End Sub
        Protected Overrides Sub LoadProperties()
            ' Unlike InitialiseProperties, this path also loads the name and the comment.
            ItemName = _Channel.Name
            lblNumber.Text = _Channel.Number
            ctlNotes.Comment = _Channel.Comment

            SetProperties()
        End Sub
        Protected Overrides Sub OnSave(ByRef Cancel As Boolean)
            Dim Policy As Byte
            Dim ExtendedProperties As Integer

            'Naming the channel
            Policy = 0
            ' Both accumulators start empty, so only the boxes ticked now end up in the saved
            ' flags.
            ExtendedProperties = 0

            _Channel.Name = ItemName
            _Channel.Comment = ctlNotes.Comment
            _Channel.AllowBusControl = chkBusController.Checked
            _Channel.AllowRTEmulation = chkRTEmulator.Checked
            _Channel.Amplitude = txtAmplitude.Text

            If _Channel.AllowRTEmulation Then
                ' Val reads the leading number in the text and yields 0 when there is none.
                _Channel.RTEmulator.RTResponseTime = Val(txtRTResponseTime.Text)
            End If
            _Channel.ModeCodeSubAddress = cboMCSubAddress.Text

            If chkEnableFastLinks.Checked Then
                ' Adding a flag acts as a bitwise Or only when each flag is a separate bit, since
                ' each is added at most once.
                ExtendedProperties += Zeus_Hardware.M1553.Channel.EXTENDED_PROPERTIES.EXT_FAST_LINK
            End If

            If chkEnablePrimaryUSBPower.Checked Then
                ExtendedProperties += Zeus_Hardware.M1553.Channel.EXTENDED_PROPERTIES.EXT_USB_POWER
            End If

            _Channel.ExtendedProperties = ExtendedProperties
            If chkParityError.Checked Then
                Policy = Policy + Zeus_Hardware.M1553.Channel.POLICY.PARITY_ERROR
            End If

            If chkManchesterError.Checked Then
                Policy = Policy + Zeus_Hardware.M1553.Channel.POLICY.MANCHESTER_ERROR
            End If

            If chkMissingStatusResponse.Checked Then
                Policy = Policy + Zeus_Hardware.M1553.Channel.POLICY.MISSING_STATUS_RESPONSE
            End If

            If chkMsgErrorBitSet.Checked Then
                Policy = Policy + Zeus_Hardware.M1553.Channel.POLICY.MESSAGE_ERROR_BIT_SET
            End If

            If chkStatusRespNotClear.Checked Then
                Policy = Policy + Zeus_Hardware.M1553.Channel.POLICY.STATUS_RESPONSE_NOT_CLEAR
            End If

            ' Policy is a Byte, so the summed policy flags must fit within 0 to 255.
            _Channel.ChannelPolicy = Policy
        End Sub
        Protected Overrides Sub DisableRestrictedControls()
            ' Amplitude, name and notes are left editable; the other settings become read-only.
            MakeReadOnly(chkBusController)
            MakeReadOnly(chkRTEmulator)
            MakeReadOnly(grpExtended)
            MakeReadOnly(cboMCSubAddress)
            MakeReadOnly(txtRTResponseTime)
            MakeReadOnly(grpChannelPolicy)
        End Sub

    End Class
End Namespace

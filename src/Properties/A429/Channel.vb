' Provides a property form for viewing and editing one receive or transmit channel object held in
' _Channel. The constructor stores the channel, sets the title and icon by its type and opens the
' requested tab. InitialiseProperties and LoadProperties fill the controls, and OnSave writes them
' back into the same object. Each of these branches on the channel type, calling SetRxProperties
' or SetTxProperties or running the matching save branch.
Imports Zeus_Hardware.A429

Namespace Properties.A429
Public Class Channel
    Inherits Base

    ''' <summary>
    ''' The member order matches the tab indices, 0 to 2, so a value can be assigned directly to
    ''' SelectedIndex.
    ''' </summary>
    Enum TAB_PAGES
        GENERAL
        STATISTICS
        NOTES
    End Enum
    Private _Channel As BaseChannel

    Public Sub New(ByVal EditMode As EDIT_MODE, ByVal Channel As BaseChannel, Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        If Channel Is Nothing Then
            ' Leaving here keeps _Channel as Nothing, so nothing below runs for a missing channel.
            ErrorClose(EditMode)
            Exit Sub
        End If

        _Channel = Channel

        ' Any channel that is not an RxChannel is treated as a Tx channel, in the same way as the
        ' other branches in this class.
        If TypeOf Channel Is RxChannel Then
            Initialise(EditMode, "Rx Channel")
            Me.ItemIcon = imlIcon.Images.Item(0)
        Else
            Initialise(EditMode, "Tx Channel")
            Me.ItemIcon = imlIcon.Images.Item(1)
        End If

        tabProperty.SelectedIndex = Tab

    End Sub

    Public Overrides ReadOnly Property Item() As Object
        Get
            Return _Channel
        End Get
    End Property

    Private Sub tabProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged

        Select Case tabProperty.SelectedIndex

            Case 0 ' General
                optHigh.Focus()

            Case 1 ' Statistics
                btnRefresh.Focus()

            Case 2 ' Notes
                ctlNotes.Focus()

        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the rate list. High speed gives 6000/(48+n) for n from 1 to 32, so n=1 gives
    ''' "122.45" and n=32 gives "75.00". Low speed divides by 8 as well, so n=1 gives "15.31".
    ''' </summary>
    Private Sub optSpeed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optHigh.CheckedChanged, optLow.CheckedChanged
        Dim for_counter, itemindex As Integer

        ' The index is saved because Clear empties the selection, and it is restored afterwards so
        ' the same position stays chosen.
        itemindex = cboSpeed.SelectedIndex

        With cboSpeed.Items

            .Clear()

            If optHigh.Checked Then

                For for_counter = 1 To 32
                    .Add(Format((6000 / (48 + for_counter)), "0.00"))
                Next

            Else

                For for_counter = 1 To 32
                    .Add(Format((6000 / (48 + for_counter) / 8), "0.00"))
                Next

            End If

        End With

        cboSpeed.SelectedIndex = itemindex

    End Sub

    Private Sub txtAmplitude_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAmplitude.Validating

        ' Setting Cancel keeps focus in the box while the helper reports the amplitude out of
        ' range.
        e.Cancel = [Global].NotWithinRange(sender, "Amplitude", 60, 100, 100)

    End Sub
    Private Sub txtAmplitude_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtAmplitude.KeyPress

        e.Handled = [Global].LimitEntry(sender.Text, e.KeyChar, True, True)

    End Sub
    Private Sub SetRxProperties()

        ' Hide other pages.
        grpChannelSpeed.Visible = False
        grpChannelSettings.Visible = False
        grpExtended.Visible = False
        grpChannelPolicy.Visible = True

        Dim Channel As RxChannel = _Channel

        ' Policy holds bit flags: 1 for parity, 2 for bit count and 4 for encoding. For example, a
        ' Policy of 5 checks the parity and encoding boxes.
        chkParityError.Checked = (Channel.Policy And 1) <> 0
        chkBitCountError.Checked = (Channel.Policy And 2) <> 0
        chkEncodingError.Checked = (Channel.Policy And 4) <> 0

        ' Unable to enable/disable rx channels.
        chkEnabled.Visible = False
    End Sub
    Private Sub SetTxProperties()

        ' Hide other pages.
        grpChannelPolicy.Visible = False

        Dim Channel As TxChannel = _Channel

        ' The radio button is set before the list index so that its CheckedChanged handler can
        ' fill cboSpeed first.
        If Channel.BusSpeed = BUS_SPEED.BUS_HIGH_SPEED Then
            optHigh.Checked = True
        Else
            optLow.Checked = True
        End If

        ' SpeedControl is used directly as a position in the rate list.
        cboSpeed.SelectedIndex = Channel.SpeedControl
        txtAmplitude.Text = Channel.Amplitude

        ' Only a value of 1 checks the box; any other value leaves it unchanged.
        If Channel.ExtendedProperties = 1 Then chkExtended50khz.Checked = True

        chkEnabled.Checked = Channel.Enabled

    End Sub

    Protected Overrides Sub InitialiseProperties()

        ' A blank name falls back to the channel's own ToString text.
        If _Channel.Name = "" Then Me.ItemName = _Channel.ToString

        lblNumber.Text = _Channel.Number

        If TypeOf _Channel Is RxChannel Then
            SetRxProperties()
        Else
            SetTxProperties()
        End If

    End Sub

    Protected Overrides Sub LoadProperties()

        Me.ItemName = _Channel.Name
        lblNumber.Text = _Channel.Number
        ctlNotes.Comment = _Channel.Comment

        If TypeOf _Channel Is RxChannel Then
            SetRxProperties()
        Else
            SetTxProperties()
        End If

    End Sub

    Protected Overrides Sub DisableRestrictedControls()

        MakeReadOnly(grpExtended)
        MakeReadOnly(grpChannelPolicy)

    End Sub

    Protected Overrides Sub OnSave(ByRef Cancel As Boolean)

        _Channel.Name = ItemName
        _Channel.Comment = ctlNotes.Comment

        If TypeOf _Channel Is TxChannel Then

            ' Transmit Parameters.
            Dim Channel As TxChannel = _Channel

            If optHigh.Checked Then
                Channel.BusSpeed = BUS_SPEED.BUS_HIGH_SPEED
            Else
                Channel.BusSpeed = BUS_SPEED.BUS_LOW_SPEED
            End If

            Channel.SpeedControl = cboSpeed.SelectedIndex
            ' The text is assigned to Amplitude by implicit conversion; the Validating check above
            ' limits what reaches this point.
            Channel.Amplitude = txtAmplitude.Text

            If chkExtended50khz.Checked Then Channel.ExtendedProperties = 1 Else Channel.ExtendedProperties = 0

            Channel.Enabled = chkEnabled.Checked

        Else

            ' Receive Parameters.
            Dim Channel As RxChannel = _Channel
            Dim lPolicy As Byte = 0

            ' The flags are rebuilt with the same bit values used when loading. For example,
            ' parity plus encoding gives 1 + 4 = 5.
            If chkParityError.Checked Then lPolicy = lPolicy + 1
            If chkBitCountError.Checked Then lPolicy = lPolicy + 2
            If chkEncodingError.Checked Then lPolicy = lPolicy + 4

            Channel.Policy = lPolicy

        End If

    End Sub

End Class
End Namespace

' A properties form for one A717 channel, built on the shared properties base form. The
' constructor stores the channel and chooses the title and icon by whether the channel is an
' RxChannel. The InitialiseProperties and LoadProperties overrides fill the controls through
' SetRxProperties or SetTxProperties, and OnSave writes the controls back to the same channel
' object. For receive channels, the barker code boxes accept only hex keys, show each value in
' binary as it is typed, and are padded to three hex digits when they lose focus.
Imports Zeus_Hardware.A717

Namespace Properties.A717
Public Class Channel
    Inherits Zeus_UI_Comp.Properties.Base

#Region " Private & Public Classes/Structures "

    ''' <summary>
    ''' Values match the page order of tabProperty, because the constructor and the focus handler
    ''' use them directly as SelectedIndex.
    ''' </summary>
    Public Enum TAB_PAGES
        GENERAL = 0
        STATISTICS = 1
        NOTES = 2
    End Enum

#End Region

#Region " Private & Protected Variables "

    ''' <summary>
    ''' The channel being edited. Every load and save reads or writes this object directly, and
    ''' anything that is not an RxChannel is treated as a Tx channel.
    ''' </summary>
    Private _Channel As Zeus_Hardware.A717.BaseChannel

#End Region

#Region " Constructors "

    Public Sub New(ByVal EditMode As EDIT_MODE, ByVal Channel As Zeus_Hardware.A717.BaseChannel, Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call

        If (Channel Is Nothing) Then
            ' With no channel, ErrorClose is called and _Channel stays Nothing, so no title, icon
            ' or tab is set.
            ErrorClose(EditMode)
        Else
            ' Set the current item class
            _Channel = Channel

            ' Check the item type
            If (TypeOf (Channel) Is Zeus_Hardware.A717.RxChannel) Then
                ' The image list holds the Rx icon at index 0 and the Tx icon at index 1.
                Initialise(EditMode, "Rx Channel")
                Me.ItemIcon = imlIcon.Images(0)
            Else
                Initialise(EditMode, "Tx Channel")
                ' Set the properties icon
                Me.ItemIcon = imlIcon.Images(1)
            End If

            ' Set the selected tab
            tabProperty.SelectedIndex = CInt(Tab)
        End If
    End Sub

#End Region

#Region " Properties "

#Region " Read Only "

    Public Overrides ReadOnly Property Item() As Object
        Get
            Return _Channel
        End Get
    End Property

#End Region

#Region " Write Only "

#End Region

#End Region

#Region " Methods "

    ''' <summary>
    ''' Changes the focus of controls on the tab pages
    ''' </summary>
    ''' <param name="sender">Object that sent the event</param>
    ''' <param name="e">System Event Args</param>
    Private Sub tabProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged

        ' Moves focus to the first useful control on the newly selected page.
        Select Case tabProperty.SelectedIndex
            Case TAB_PAGES.GENERAL
                ' Set focus to the word rate combo box
                cboWordRate.Focus()

            Case TAB_PAGES.STATISTICS
                ' Set focus to the statistics refresh button
                btnRefresh.Focus()

            Case TAB_PAGES.NOTES
                ' Set focus to the channel notes
                ctlNotes.Focus()
        End Select

    End Sub

    Private Sub txtBarkerCode1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBarkerCode1.TextChanged

        ' An empty box shows zero in binary. Otherwise the text is parsed as hex, so "A5F" becomes
        ' 2655 and is passed to ToBinary with 12, one bit per hex digit of a three-digit code.
        If txtBarkerCode1.Text = "" Then
            lblBarkerCode1.Text = ToBinary(0, 12, True)
        Else
            lblBarkerCode1.Text = ToBinary(CInt("&H" & txtBarkerCode1.Text), 12, True)
        End If

    End Sub

    ''' <summary>
    ''' Same conversion as the first barker code, for the second box.
    ''' </summary>
    Private Sub txtBarkerCode2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBarkerCode2.TextChanged

        If txtBarkerCode2.Text = "" Then
            lblBarkerCode2.Text = ToBinary(0, 12, True)
        Else
            lblBarkerCode2.Text = ToBinary(CInt("&H" & txtBarkerCode2.Text), 12, True)
        End If

    End Sub

    ''' <summary>
    ''' Same conversion, for the third box.
    ''' </summary>
    Private Sub txtBarkerCode3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBarkerCode3.TextChanged

        If txtBarkerCode3.Text = "" Then
            lblBarkerCode3.Text = ToBinary(0, 12, True)
        Else
            lblBarkerCode3.Text = ToBinary(CInt("&H" & txtBarkerCode3.Text), 12, True)
        End If

    End Sub

    ''' <summary>
    ''' Same conversion, for the fourth box.
    ''' </summary>
    Private Sub txtBarkerCode4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBarkerCode4.TextChanged

        If txtBarkerCode4.Text = "" Then
            lblBarkerCode4.Text = ToBinary(0, 12, True)
        Else
            lblBarkerCode4.Text = ToBinary(CInt("&H" & txtBarkerCode4.Text), 12, True)
        End If

    End Sub

    Private Sub txtBarkerCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtBarkerCode1.LostFocus, txtBarkerCode2.LostFocus, txtBarkerCode3.LostFocus, txtBarkerCode4.LostFocus

        ' One handler serves all four boxes through late-bound sender. An empty box becomes "000",
        ' and any other text is reparsed as hex and rewritten by ToHex to three digits. This keeps
        ' OnSave's hex parse from meeting empty text.
        If sender.Text = "" Then
            sender.Text = "000"
        Else
            sender.Text = ToHex(CInt("&H" & sender.Text), 3, False)
        End If

    End Sub

    ''' <summary>
    ''' Checks to ensure only valid hex entries into the text box
    ''' </summary>
    ''' <param name="sender">Object that sent the event</param>
    ''' <param name="e">Key press event arguments</param>
    Private Sub txtBarkerCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtBarkerCode1.KeyPress, txtBarkerCode2.KeyPress, txtBarkerCode3.KeyPress, txtBarkerCode4.KeyPress

        Dim i As Integer

        ' Uppercasing first lets lowercase a–f through. Codes 48–57 are 0–9, 65–70 are A–F and 8
        ' is backspace, and every other key is swallowed.
        i = Asc(UCase(e.KeyChar))

        ' Check the value is a valid Hex number
        If (i >= 48 And i <= 57) Or (i >= 65 And i <= 70) Or i = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Shows the receive-only groups and hides the Tx note and the Enabled checkbox.
    ''' </summary>
    Private Sub SetRxProperties()

        Dim Rx As RxChannel

        grpChannelSpeed.Visible = True
        grpBarkerCodes.Visible = True
        lblTxChannelNote.Visible = False

        ' The implicit narrowing relies on callers only reaching here when _Channel is an
        ' RxChannel.
        Rx = _Channel
        ' WordRate is 1-based and the combo index is 0-based, so word rate 1 selects index 0.
        With Rx
            ' Load the word rate
            cboWordRate.SelectedIndex = CInt(.WordRate) - 1

            ' Load the sync policy
            chkSyncPolicy.Checked = .SyncPolicy

            ' Load the sub frame barker codes
            txtBarkerCode1.Text = ToHex(.BarkerCode(SUBFRAME_TYPE.TYPE_1), 3, False)
            ' Setting each box raises its TextChanged handler, which refreshes the matching binary
            ' label.
            txtBarkerCode2.Text = ToHex(.BarkerCode(SUBFRAME_TYPE.TYPE_2), 3, False)
            txtBarkerCode3.Text = ToHex(.BarkerCode(SUBFRAME_TYPE.TYPE_3), 3, False)
            txtBarkerCode4.Text = ToHex(.BarkerCode(SUBFRAME_TYPE.TYPE_4), 3, False)
        End With

        ' Hide the tx enabled on the general page
        chkEnabled.Visible = False

    End Sub

    ''' <summary>
    ''' Hides the receive-only groups, shows the Tx note, and loads only the Enabled flag.
    ''' </summary>
    Private Sub SetTxProperties()

        Dim Tx As TxChannel

        grpChannelSpeed.Visible = False
        grpBarkerCodes.Visible = False
        lblTxChannelNote.Visible = True

        Tx = _Channel

        chkEnabled.Checked = Tx.Enabled

    End Sub

    Protected Overrides Sub InitialiseProperties()

        With _Channel
            ' A channel with an empty name gets its ToString text as the displayed name. Unlike
            ' LoadProperties, the notes are not loaded here.
            If .Name = "" Then ItemName = .ToString()

            lblNumber.Text = .Number

            If TypeOf (_Channel) Is RxChannel Then
                SetRxProperties()
            Else
                SetTxProperties()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Loads name, number and notes, then the type-specific controls.
    ''' </summary>
    Protected Overrides Sub LoadProperties()

        With _Channel
            ItemName = .Name
            lblNumber.Text = .Number
            ctlNotes.Comment = .Comment

            If TypeOf (_Channel) Is RxChannel Then
                SetRxProperties()
            Else
                SetTxProperties()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Left empty, so no control is disabled by this form.
    ''' </summary>
    Protected Overrides Sub DisableRestrictedControls()
    End Sub

    ''' <summary>
    ''' Cancel is never set, so saving from this form always proceeds.
    ''' </summary>
    Protected Overrides Sub OnSave(ByRef Cancel As Boolean)

        _Channel.Name = ItemName
        _Channel.Comment = ctlNotes.Comment

        If TypeOf (_Channel) Is TxChannel Then
            Dim Tx As TxChannel

            Tx = _Channel

            Tx.Enabled = chkEnabled.Checked

        Else
            Dim Rx As RxChannel

            Rx = _Channel
            With Rx
                ' Reverses the load mapping, so combo index 0 is stored as word rate 1.
                Rx.WordRate = CByte(cboWordRate.SelectedIndex + 1)
                Rx.SyncPolicy = chkSyncPolicy.Checked

                ' Each box's text is parsed as hex into a Short and stored under its subframe
                ' type.
                Rx.BarkerCode(SUBFRAME_TYPE.TYPE_1) = CShort("&H" & txtBarkerCode1.Text)
                Rx.BarkerCode(SUBFRAME_TYPE.TYPE_2) = CShort("&H" & txtBarkerCode2.Text)
                Rx.BarkerCode(SUBFRAME_TYPE.TYPE_3) = CShort("&H" & txtBarkerCode3.Text)
                Rx.BarkerCode(SUBFRAME_TYPE.TYPE_4) = CShort("&H" & txtBarkerCode4.Text)
            End With
        End If

    End Sub

#End Region

End Class
End Namespace

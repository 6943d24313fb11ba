Namespace Properties.A717
Public Partial Class TxSet
    Inherits Base

    Private _Set As Zeus_Hardware.A717.[Set]

    Public Enum TAB_PAGES As Int32
        GENERAL = 0
        NOTES = 1
    End Enum

    Public Sub New(ByVal EditMode As EDIT_MODE, ByVal [Set] As Zeus_Hardware.A717.[Set], Optional ByVal Tab As TAB_PAGES = TAB_PAGES.GENERAL)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        If [Set] Is Nothing Then
            ' With no set the form closes and _Set stays Nothing.
            ErrorClose(EditMode)
        Else
            _Set = [Set]
            Initialise(EditMode, "Set")

            ' TAB_PAGES values match the tab page order.
            tabProperty.SelectedIndex = Tab
            ItemIcon = imlIcon.Images.Item(0)

        End If

    End Sub


    Public Overrides ReadOnly Property Item() As Object
        Get
            Return _Set
        End Get
    End Property


#Region " Form Functions "

    Private Sub tabProperty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabProperty.SelectedIndexChanged
        Select Case tabProperty.SelectedIndex

            Case 0 'General
                txtAmplitude.Focus()

            Case 1 'Notes
                ctlNotes.Focus()

        End Select
    End Sub

#End Region

#Region " Text Entry Functions "

    Private Sub txtAmplitude_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAmplitude.Validating
        ' Cancelling keeps focus in the box until the amplitude is within 20 to 100 %.
        e.Cancel = NotWithinRange(sender, "Amplitude", 20D, 100D, 58D)
    End Sub

    Private Sub txtAmplitude_KeyPress(ByVal sender As Object, ByVal e As Windows.Forms.KeyPressEventArgs) Handles txtAmplitude.KeyPress
        e.Handled = LimitEntry(sender.Text, e.KeyChar, True, True)
    End Sub


#End Region

#Region " Control Functions "

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click

        If MsgBox("Do you wish to reset all Tx values for this set to their original state?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Reset Set") = MsgBoxResult.Yes Then
            'Reset
            _Set.RevertToSaveValues()
        End If

    End Sub

    ''' <summary>
    ''' Unticking the active set is undone at once because a transmitter must always keep one
    ''' active set; the active set changes only by ticking it on another set. Re-checking raises
    ''' this handler again, but the box is then ticked, so it does not loop.
    ''' </summary>
    Private Sub chkActive_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkActive.CheckedChanged
        If chkActive.Checked = False AndAlso _Set.Active Then
            chkActive.Checked = True
            MsgBox("You cannot change the active status of this set as it would mean that this transmitter has no active set. To change the active status of this set, select the set you wish to make active and check the 'Active Set' box.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Cannot change Active Set")
        End If
    End Sub

#End Region

#Region " Support Functions "

    Private Sub SetProperties()
        lblNumber.Text = _Set.Number
        txtAmplitude.Text = _Set.Amplitude
        ' WordRate is stored as an index into the cboWordRate list, so 0 is "External Clock" and 1
        ' is "32 wps"; reordering that list changes the meaning of saved sets.
        cboWordRate.SelectedIndex = _Set.WordRate
        chkActive.Checked = _Set.Active
    End Sub

    Protected Overrides Sub InitialiseProperties()
        If _Set.Name = "" Then
            ItemName = _Set.ToString
        End If

        SetProperties()
    End Sub

    Protected Overrides Sub LoadProperties()
        'Set the form caption to the name
        ItemName = _Set.Name
        SetProperties()

        txtAmplitude.Text = _Set.Amplitude
        cboWordRate.SelectedIndex = _Set.WordRate
        ctlNotes.Comment = _Set.Comment

    End Sub

    Protected Overrides Sub OnSave(ByRef Cancel As Boolean)
        _Set.Name = ItemName
        _Set.Amplitude = txtAmplitude.Text
        _Set.WordRate = CByte(cboWordRate.SelectedIndex)
		_Set.Comment = ctlNotes.Comment

        ' Only ticking is saved, since the active set's box can never be cleared here.
        If chkActive.Checked = True Then _Set.Channel.MakeActiveSet(_Set.Number)
    End Sub

    Protected Overrides Sub DisableRestrictedControls()
        'do nothing
    End Sub

#End Region

End Class
End Namespace
